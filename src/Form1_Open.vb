' Drives the start-up window that checks for a second running copy and the trial period, loads
' stored data and image folder settings, and lists the database files found under the data folder.
' Picking a list entry records its name, and Cmd_Next_Click either opens that file or copies the
' template into a new file through New_Click, then hands the first card to Form2_Main. Shared
' module-level state carries the choice between steps: DB_File_Name_Nm holds the chosen name,
' DB_File_Name the full path, and RC reports whether New_Click made a file. Folder choices persist
' in the user settings store, and Reg_Set_Rtn keeps a four-entry recent-file list there.
Option Strict Off
Option Explicit On

Public Class Form1_Open
    Dim sw_Init1 As Integer ' 1:初期表示済み
    '------------------------------------------------------------------------
    ' Sub Name -> Form1_Open_Load
    ' Functional Explanation
    '         Form初期処理
    '------------------------------------------------------------------------
    Private Sub Form1_Open_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Resets the start flags before AllRefresh reads them; any exception during start-up is
        ' dropped, and Finally still restores the normal cursor.
        Try
            Cursor = Cursors.AppStarting
            StartPosition = FormStartPosition.CenterScreen

            sw_Init1 = 0   'Ver.1.01

            Sw_Init = 0
            Sw_Printer = 0
            Sw_Printer_wait = 0   'Ver1.08
            NOW_POPName = ""
            AllRefresh()
        Catch ex As Exception

        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
    Friend Sub AllRefresh()
        '---------------------------
        ' PCIDチェックおよび試用チェック
        '---------------------------
        Dim newfrm2 As Object = New Form91_key
        '-------------------------------------------------------------------
        ' MultiStart Check
        '-------------------------------------------------------------------

        ' Mono lists the other copies under the runtime's name, with the program on their command line.
        If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1 Or _
           Array.FindAll(Process.GetProcessesByName(IO.Path.GetFileNameWithoutExtension(Process.GetCurrentProcess.MainModule.FileName)), _
               Function(p) IO.File.Exists("/proc/" & p.Id & "/cmdline") AndAlso IO.File.ReadAllText("/proc/" & p.Id & "/cmdline").Contains(Process.GetCurrentProcess.MainModule.ModuleName)).Length > 0 Then
            'APP多重チェックして多重起動ならダイアログ表示後終了
            MsgBox("このソフトを複数起動することはできません。", vbExclamation + vbSystemModal + vbMsgBoxSetForeground, vbNullString)
            ' The check counts copies under the current process name and also copies whose /proc
            ' command line contains this module's name; either match closes the form before any
            ' setting is read.
            Me.Close()
            Exit Sub
        End If
        ' 435 is the collapsed height; the detail buttons switch between it and 615.
        Me.Width = 580
        Me.Height = 435
        Label_Version.Text = "Ver." & C_Version
        ' A start from the launch menu skips both Init_rtn and the trial check.
        If Sw_Kidou_Menu = 0 Then '起動メニューからの選択以外
            Init_rtn() ' Call Init Rtn
            If SW_Otameshi = "Yes" Then
                ' Over 31 days the trial has ended: Yes opens the key form and No closes this
                ' window.
                If SV_DATE3 > 31 Then
                    RC = MsgBox("試用期間が過ぎました。ﾕｰｻﾞｰ登録しますか？", vbYesNo + vbApplicationModal, "ＰＯＰｎ＠ｖｉ")
                    If RC = vbYes Then
                        newfrm2.Show()
                        Exit Sub
                    Else
                        Me.Close()
                        Exit Sub
                    End If
                Else
                    If SV_DATE3 > 24 Then
                        ' Example: SV_DATE3 = 28 is past 24, so the message reports 32 - 28 = 4
                        ' days left.
                        MsgBox("試用期間が残り少なくなりました。(あと、" & 32 - SV_DATE3 & "日)", vbExclamation + vbSystemModal + vbMsgBoxSetForeground, "ＰＯＰｎ＠ｖｉ")

                    End If
                End If
            End If
        End If
        Sw_Detail = 0
        ' An empty stored value means the setting was never written, so the default folder is
        ' saved and used.
        Sw_DatPath = GetSetting("POPn@vi", "PopMain", "DPath", "") 'Ver1.09
        If Sw_DatPath = "" Then
            SaveSetting("POPn@vi", "PopMain", "DPath", C_DatPath)
            Sw_DatPath = C_DatPath
        End If
        ' Paths always end in C_PathSep, so later code can append file names directly.
        If Microsoft.VisualBasic.Right(Sw_DatPath, 1) <> C_PathSep Then
            Sw_DatPath = Sw_DatPath & C_PathSep
        End If
        Txt_DatPath.Text = Sw_DatPath
        'Ver1.12
        Sw_GazPath = GetSetting("POPn@vi", "PopMain", "GPath", "") 'Ver1.09
        If Sw_GazPath = "" Then
            SaveSetting("POPn@vi", "PopMain", "GPath", C_GazPath)
            Sw_GazPath = C_GazPath
        End If
        If Microsoft.VisualBasic.Right(Sw_GazPath, 1) <> C_PathSep Then
            Sw_GazPath = Sw_GazPath & C_PathSep
        End If
        Txt_GazPath.Text = Sw_GazPath
        'Ver1.12
        Sw_Jikai = GetSetting("POPn@vi", "PopMain", "NextDisp", "9")
        ' "9" is only the default for a missing key; it is replaced by "1", so the window is shown
        ' on the first run.
        If Sw_Jikai = "9" Then
            SaveSetting("POPn@vi", "PopMain", "NextDisp", "1")
            Sw_Jikai = 1
        End If
        If Sw_Jikai = 1 Then
            Chk_Jikai.Checked = True
        Else
            Chk_Jikai.Checked = False
        End If
        'MDB File Check
        If Dir(C_DatPath & "POP見本.mdb") = "" Then 'Mddb Not Found
            ' Dir returns an empty string when the sample database is absent from the default data
            ' folder.
            MkDir_rtn()
        End If
        MDB_Disp_Rtn()
        ' 試用表示
        If SW_Otameshi = "Yes" Then
            Label_Siyo.Text = " === 試用中 ===（機能制限があります） "   'Ver1.06
        Else
            Label_Siyo.Text = " " 'Ver1.06
        End If
        ' With NextDisp stored as "0", this window is minimized and the editor opens at once,
        ' reading printer data first on this thread.
        If Sw_Kidou_Menu = 0 Then
            If Sw_Jikai = "0" Then
                Me.WindowState = FormWindowState.Minimized
                Read_Printer_Rtn() ' the editor's paper list needs the printer's sizes
                Call ToMainForm()
            End If
        End If
        Sw_Next = 0
        'Ver2.0
        Dim e_thread1 As New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf Read_Printer_Rtn))
        ' Printer data is otherwise read on a background thread, so this window shows without
        ' waiting for it.
        If Sw_Printer = 0 Then e_thread1.Start()
        'Ver2.0
    End Sub

    Private Sub ComboBox_Set()
        'Ver1.0 
        'Ver1.0 定型文     Add
        'Ver1.0
    End Sub

    ''' <summary>
    ''' Fills MdbTbl (1-based, slot 0 unused) with every .mdb path under the data folder relative to
    ''' that folder, then rebuilds the list from it.
    ''' </summary>
    Private Sub MDB_Disp_Rtn()
        Dim Top_Folder As String
        Dim File_info() As String

        '' MDB Load 
        Dim Zzz As String
        Dim no As Integer
        Dim Title(3) As String


        'Ver12.0 MDB FILE 取得
        If UCase(Microsoft.VisualBasic.Right(Sw_DatPath, 4)) = ".MDB" Then
        Else
            ' A folder path is used as it stands, and the file-name trimming below is skipped.
            Top_Folder = RTrim(Sw_DatPath)
            GoTo TopFolder_END
        End If
        ' When the path names an .mdb file, characters are blanked from the end back to the last
        ' separator, e.g. "D:\a\b.mdb" becomes "D:\a\" after RTrim.
        Zzz = Sw_DatPath
        no = 0
        i = Len(Zzz)
        Top_Folder = Zzz
        no = 0
        While Not (i = 0 Or no = 1)
            If Mid(Top_Folder, i, 1) = C_PathSep Then
                no = 1
            Else
                Mid(Top_Folder, i, 1) = " "
            End If
            i = i - 1
        End While
TopFolder_END:
        Top_Folder = RTrim(Top_Folder)
        If Microsoft.VisualBasic.Right(Top_Folder, 1) = C_PathSep Then
        Else
            Top_Folder = Top_Folder + C_PathSep
        End If
        ' AllDirectories also lists files in subfolders. A missing folder is reported and listed
        ' as empty, so the rest of the start still runs.
        Try
            File_info = System.IO.Directory.GetFiles(Top_Folder, "*", System.IO.SearchOption.AllDirectories)
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation + vbApplicationModal, "オープン")
            File_info = New String() {}
        End Try
        ' MdbTbl is rebuilt from scratch each call, one ReDim Preserve per kept file.
        Mdb_max = 0

        ' The template file name ending in POPDB.MDB and anything without an .MDB ending are
        ' skipped; both tests use upper case, so letter case does not matter.
        For i = 0 To File_info.Length - 1
            'File Add
            If UCase(Microsoft.VisualBasic.Right(File_info(i), 9)) = "POPDB.MDB" Or Not UCase(Microsoft.VisualBasic.Right(File_info(i), 4)) = ".MDB" Then
                GoTo DBMDB_Disp_Rtn_loop
            End If
            Mdb_max = Mdb_max + 1
            ReDim Preserve MdbTbl(Mdb_max)
            ' Stripping Len(Top_Folder) characters leaves a relative name such as "sub\x.mdb" for
            ' files in subfolders.
            MdbTbl(Mdb_max).FileN = Mid(File_info(i), Len(Top_Folder) + 1)
DBMDB_Disp_Rtn_loop:
        Next

        'Ver2.4.1
        ListView1.Clear()
        With ListView1
            .BeginUpdate()

            ' Clear removes the columns as well as the items, so the single column is added again
            ' on every rebuild.
            .Columns.Add("ファイル名", 355, HorizontalAlignment.Left)

            For i = 1 To Mdb_max
                'Ver2.4.2
                Title(1) = CNull(MdbTbl(i).FileN, "")
                .Items.Add(New ListViewItem(New String() {Title(1)}))
            Next
            .EndUpdate()
        End With

        ' A name chosen from an earlier listing no longer counts.
        DB_File_Name_Nm = ""
        ' Selecting the first entry raises SelectedIndexChanged, which sets DB_File_Name_Nm again
        ' from that entry.
        If Mdb_max > 0 Then
            ListView1.Items(0).Selected = True
        End If

    End Sub

    ''' <summary>
    ''' Opens the chosen or newly created database, loads its cards into the editor and shows
    ''' Form2_Main; double-clicking the list comes here too.
    ''' </summary>
    Private Sub Cmd_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Next.Click
        'Ver12
        'Next処理
        Dim Key_S As String
        ' === Next読込
        If Chk_Jikai.Checked Then
            ' The check box state decides whether this window is shown on the next start ("1") or
            ' skipped ("0").
            SaveSetting("POPn@vi", "PopMain", "NextDisp", "1")
        Else
            SaveSetting("POPn@vi", "PopMain", "NextDisp", "0")
        End If
        ' Opt_File1 creates a new file: New_Click sets RC to -1 only after it copies the template,
        ' and anything else stops here.
        If Opt_File1.Checked Then
            New_Click()
            If RC <> -1 Then Exit Sub
        Else
            For Each item As ListViewItem In ListView1.SelectedItems
                Key_S = item.SubItems(0).Text
            Next
        End If
        If Opt_File2.Checked Then
            ' DB_File_Name_Nm is relative to the data folder, so joining it to Sw_DatPath gives
            ' the full path.
            If DB_File_Name_Nm = "" Then
                MsgBox("ファイルの一覧表を選択してください。", vbExclamation + vbApplicationModal, "オープン")
                Exit Sub
            End If
            DB_File_Name = Sw_DatPath & DB_File_Name_Nm
        End If
        ' TopMost is turned off so the editor window can come in front of this one.
        TopMost = False
        Sw_Cansel = 1         '戻り不可
        Sw_Next = 1
        Cursor = Cursors.WaitCursor
        ' The recent-file list and the folder settings are written before the database is opened.
        Reg_Set_Rtn()
        Path_Set_Rtn()

        ' DB_File_Name is the whole path of the file chosen in the list or made by New_Click.
        sqlDb(0) = New MDBDB.MDBDB(0, DB_File_Name)
        ' sqlDb(0) holds the connection the other forms use for the open file.
        sqlDb(0).open(0) 'PopDB.mdb
        NOW_FileName = DB_File_Name

        ' Read_Head_Rtn fills HeadTbl and Head_Max; a file with no cards goes straight to the
        ' editor.
        Call Read_Head_Rtn()
        Form2_Main.Show()
        ' The first card becomes current, and its stored paper size and orientation set the
        ' editor's paper options before its body is read.
        If Head_Max > 0 Then
            NOW_POPNo = HeadTbl(1).POPNo
            NOW_POPIX = 1
            'Ver1.11
            Sw_Opt1 = HeadTbl(1).PaperSize
            Sw_Opt2 = HeadTbl(1).PaperTate
            'Ver1.11
            Call Read_Body_Rtn()
            Form2_Main.Disp_PopList_Rtn()
            Form2_Main.Clr_Property_Rtn()
            flgDown = True
            intDirection = 16
            intCursor = 1
            ww_BodyIX = 1
            Sw_Preview = 0
            ' A first card numbered 0 goes to the editor without the selection frame.
            If NOW_POPNo = 0 Then
                Call ToMainForm()
                Cursor = Cursors.Default
                Exit Sub
            End If
            Form2_Main.Disp_Property_Rtn()
            Form2_Main.Shape1.Visible = True
            ' The selection frame Shape1 is placed over the bounds of the card's first body item,
            ' BodyTbl(1).
            Form2_Main.Shape1.Left = BodyTbl(ww_BodyIX).Left
            Form2_Main.Shape1.Top = BodyTbl(ww_BodyIX).Top
            Form2_Main.Shape1.Height = BodyTbl(ww_BodyIX).Height
            Form2_Main.Shape1.Width = BodyTbl(ww_BodyIX).Width
            Form2_Main.Disp_Waku_Rtn()
            Form2_Main.Disp_Moji_Rtn()

            'Ver1.12
        End If
        Call ToMainForm()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows and restores the editor window, then sets Sw_Read to 1 and Sw_Menu to 0 for it.
    ''' </summary>
    Private Sub ToMainForm()
        Form2_Main.Show()
        Form2_Main.WindowState = FormWindowState.Normal

        Sw_Read = 1
        Sw_Menu = 0
    End Sub

    ''' <summary>
    ''' Cmd_detail1 and Cmd_detail each hide themselves and show the other, while Sw_Detail switches
    ''' the window between 435 and 615 high.
    ''' </summary>
    Private Sub Cmd_detail1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_detail1.Click
        'Ver1.02
        Cmd_detail1.Visible = False   'Ver1.12.2
        Cmd_detail.Visible = True
        ' DoEvents handles the pending button visibility change before the window is resized.
        System.Windows.Forms.Application.DoEvents()
        If Sw_Detail = 0 Then
            Me.Width = 580
            Me.Height = 615
            Sw_Detail = 1
        Else
            Me.Width = 580
            Me.Height = 435
            Sw_Detail = 0
            Cmd_detail.Text = "詳細↓"
        End If
    End Sub

    ''' <summary>
    ''' Same switch as Cmd_detail1_Click; only the caption it sets differs.
    ''' </summary>
    Private Sub Cmd_detail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_detail.Click
        Cmd_detail1.Visible = True   'Ver1.12.2
        Cmd_detail.Visible = False
        If Sw_Detail = 0 Then
            Me.Width = 580
            Me.Height = 615
            Sw_Detail = 1
            Cmd_detail.Text = "↑詳細"
        Else
            Me.Width = 580
            Me.Height = 435
            Sw_Detail = 0
        End If
    End Sub


    Private Sub Check_DB_Rtn()
        'FileDb
    End Sub

    ''' <summary>
    ''' Keeps MyPath(0..3) as the recent-file list, with the file being opened in slot 0, and saves
    ''' it as Path, Path1, Path2 and Path3.
    ''' </summary>
    Private Sub Reg_Set_Rtn()
        '******************************************************
        ' Modify 92/01/22 Ver1.09
        ' 登録
        '******************************************************

        Dim Reg_log As String
        Dim no As Integer

        On Error Resume Next

        Dim exist As Integer
        Dim flg As String
        ' 99 means the path is not in the list yet.
        no = 99
        For i = 0 To 3
            If DB_File_Name = MyPath(i) Then
                no = i
            End If
        Next
        'Ver1.09 Back Paging
        Select Case no
            ' A new path pushes the others down one slot, and the oldest in slot 3 drops off.
            Case 99 'New DB
                MyPath(3) = MyPath(2)
                MyPath(2) = MyPath(1)
                MyPath(1) = MyPath(0)
                MyPath(0) = DB_File_Name
            Case 0 'Old
                Exit Sub
            ' A known path is swapped with slot 0, e.g. A,B,C,D with C chosen becomes C,B,A,D.
            Case 1, 2, 3 'NO.Clear Paging
                i = 3
                While i >= 1
                    If i = no Then
                        flg = MyPath(0)
                        MyPath(0) = MyPath(i)
                        MyPath(i) = flg
                    End If
                    i = i - 1
                End While
        End Select

        'Ver1.09 Space Paging
        For i = 0 To 3
            ' A blank entry is closed up by moving each later entry one slot forward and blanking
            ' slot 3.
            If Trim(MyPath(i)) = "" Then
                no = i
                For j = i + 1 To 3
                    MyPath(no) = MyPath(j)
                    no = no + 1
                Next
                MyPath(3) = ""
            End If
        Next
        ' Errors while writing are passed over because On Error Resume Next is in force.
        SaveSetting("POPn@vi", "PopMain", "Path3", MyPath(3))
        SaveSetting("POPn@vi", "PopMain", "Path2", MyPath(2))
        SaveSetting("POPn@vi", "PopMain", "Path1", MyPath(1))
        SaveSetting("POPn@vi", "PopMain", "Path", MyPath(0))
    End Sub

    ''' <summary>
    ''' Saves the current data and image folders so the next start reads them back.
    ''' </summary>
    Private Sub Path_Set_Rtn()
        '******************************************************
        ' Modify 92/01/20 Ver1.09
        ' 登録
        '******************************************************
        SaveSetting("POPn@vi", "PopMain", "DPath", Sw_DatPath)
        SaveSetting("POPn@vi", "PopMain", "GPath", Sw_GazPath)
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' A double click runs the same open path as the Next button.
        Cmd_Next_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Records the selected list entry in DB_File_Name_Nm for Cmd_Next_Click and looks for a
    ''' matching .jpg under Sw_PicPath.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        Dim IMG As Image
        Dim Key_S As String
        Dim Left1 As Long
        Dim Top1 As Long
        Dim Width1 As Long
        Dim Height1 As Long
        Dim StPIC_Path As String
        Try
            'Ver1.12.2
            For Each item As ListViewItem In ListView1.SelectedItems
                Key_S = item.SubItems(0).Text
                If Microsoft.VisualBasic.Len(Key_S) >= 1 Then
                    ' This name is what Cmd_Next_Click opens; the editor's open file stays as it is
                    ' until then.
                    DB_File_Name_Nm = CNull(Key_S, "")
                    StPIC_Path = Sw_PicPath
                    If Microsoft.VisualBasic.Right(StPIC_Path, 1) <> C_PathSep Then
                        StPIC_Path = StPIC_Path & C_PathSep
                    End If

                    ' The last four characters (".mdb") are replaced, e.g. "sub\a.mdb" maps to
                    ' Sw_PicPath & "sub\a.jpg".
                    StPIC_Path = StPIC_Path & Microsoft.VisualBasic.Left(DB_File_Name_Nm, Microsoft.VisualBasic.Len(DB_File_Name_Nm) - 4) & ".jpg"

                    If Dir(StPIC_Path, vbNormal) <> "" Then
                        IMG = Image.FromFile(StPIC_Path)
                        Left1 = 0
                        Top1 = 0
                        Width1 = 101
                        Height1 = 113
                        IMG.Dispose()
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Suggests a free file name, lets the user confirm it, copies the template database from the
    ''' program folder to that name and sets DB_File_Name, DB_File_Name_Nm and RC.
    ''' </summary>
    Private Sub New_Click()
        '***********************************************
        'Ver1.11
        'File Name Set
        Dim RtnKey As System.Windows.Forms.DialogResult
        Dim Sw_Save As String

        Dim PopDB_path As String
        Dim File_String As String
        Dim File_Name As String
        Dim fg As Integer
        Dim kk As Integer

        PopDB_path = System.IO.Path.GetDirectoryName( _
                                    System.Reflection.Assembly.GetExecutingAssembly.Location)
        PopDB_path = PopDB_path & C_PathSep & "PopDB.mdb"
        File_Name = ""
        File_String = ""

        kk = 0
        If Microsoft.VisualBasic.Right(Sw_DatPath, 1) = C_PathSep Then
            Sw_Save = Sw_DatPath
        Else
            Sw_Save = Sw_DatPath + (C_PathSep)
        End If
        ' Tries the default new-file name, then the same name numbered 1 to 20, and proposes the
        ' first that does not exist; if all exist, the last name tried is still proposed.
        For i = 0 To 20
            If i = 0 Then
                File_Name = Sw_Save & "新規.mdb"
            Else
                File_Name = Sw_Save & "新規" & CStr(i) & ".mdb"
            End If

            If Dir(File_Name, vbNormal) = "" And kk = 0 Then
                File_String = File_Name
                kk = 1
                Exit For
            End If

        Next i

        SaveFileDialog1.Filter = "データベース(.mdb)|*.mdb"
        SaveFileDialog1.FilterIndex = 1

        SaveFileDialog1.FileName = File_Name
        SaveFileDialog1.InitialDirectory = Sw_DatPath
        RtnKey = SaveFileDialog1.ShowDialog()
        If RtnKey = System.Windows.Forms.DialogResult.OK Then

            File_String = SaveFileDialog1.FileName

            If Dir(PopDB_path, vbNormal) = "" Then
                MsgBox("ファイルが壊れているか、誤っています。PopDB.mdb", vbExclamation + vbApplicationModal, "オープン")
                RC = 0
                Exit Sub
            End If
            ' Copy overwrites an existing file, so a name the user picks that already exists is
            ' replaced by the empty template.
            System.IO.File.Copy(PopDB_path, File_String, True)
            DB_File_Name = File_String

            ' Scanning from the end, the last separator and everything before it are blanked, so
            ' Trim leaves only the file name, e.g. "D:\data\x.mdb" gives "x.mdb".
            i = Microsoft.VisualBasic.Len(File_String)
            Sw_Save = File_String
            fg = 0
            While Not (i = 0)
                If Microsoft.VisualBasic.Mid(Sw_Save, i, 1) = C_PathSep Then
                    fg = 1
                    Mid(Sw_Save, i, 1) = " "
                ElseIf fg = 1 Then
                    Mid(Sw_Save, i, 1) = " "
                Else
                    ' Nothing
                End If
                i = i - 1
            End While
            DB_File_Name_Nm = Trim(Sw_Save)
            ' RC = -1 means a file was created, and 0 means none was (dialog cancelled or no template).
            RC = -1
        Else
            RC = 0
            Exit Sub
        End If 'INPUT CHECK

    End Sub

    ''' <summary>
    ''' Restores the default data and image folders in both the settings store and the text boxes.
    ''' </summary>
    Private Sub Cmd_Syoki_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Syoki.Click
        SaveSetting("POPn@vi", "PopMain", "DPath", C_DatPath)
        Sw_DatPath = C_DatPath
        Txt_DatPath.Text = Sw_DatPath
        SaveSetting("POPn@vi", "PopMain", "GPath", C_GazPath)
        Sw_GazPath = C_GazPath
        Txt_GazPath.Text = Sw_GazPath
    End Sub

    '' ver 2.1g
    Private Sub Cmd_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Help.Click
        ' Help.ShowHelp is given a new parameterless Control as its parent and the help file name
        ' without a folder.
        Me.Cursor = Cursors.WaitCursor
        Call Help.ShowHelp(New Control, "POPHelp.chm")
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Lets the user pick the data folder, adds a trailing separator and relists the database
    ''' files; a cancelled dialog changes nothing.
    ''' </summary>
    Private Sub Cmd_Ref_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Ref.Click
        Dim RtnKey As System.Windows.Forms.DialogResult

        Try
            If Sw_DatPath <> "" Then
                FolderBrowserDialog1.SelectedPath = Sw_DatPath
            Else
                FolderBrowserDialog1.SelectedPath = ""
            End If
            FolderBrowserDialog1.Description = "データファイルの参照先を指定してください。"
            FolderBrowserDialog1.ShowNewFolderButton = False
            RtnKey = FolderBrowserDialog1.ShowDialog()
            If RtnKey = System.Windows.Forms.DialogResult.OK Then
                If Microsoft.VisualBasic.Right(FolderBrowserDialog1.SelectedPath, 1) <> C_PathSep Then
                    Sw_DatPath = FolderBrowserDialog1.SelectedPath & C_PathSep
                Else
                    Sw_DatPath = FolderBrowserDialog1.SelectedPath
                End If
                Txt_DatPath.Text = Sw_DatPath
                ' The list shows the files of the folder just picked.
                MDB_Disp_Rtn()
                Exit Sub
            End If
            Exit Sub
        Catch ex As Exception
        End Try
    End Sub

    'Ver1.AA2.0 PIC
    Private Sub Cmd_Ref1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Ref1.Click
        ' Same folder picker for the image folder; the list shows only database files, so it is
        ' not rebuilt here.
        Dim RtnKey As System.Windows.Forms.DialogResult
        Try
            If Sw_GazPath <> "" Then
                FolderBrowserDialog1.SelectedPath = Sw_GazPath
            Else
                FolderBrowserDialog1.SelectedPath = ""
            End If
            FolderBrowserDialog1.Description = "画像ファイルの参照先を指定してください。"
            FolderBrowserDialog1.ShowNewFolderButton = False
            RtnKey = FolderBrowserDialog1.ShowDialog()
            If RtnKey = System.Windows.Forms.DialogResult.OK Then
                If Microsoft.VisualBasic.Right(FolderBrowserDialog1.SelectedPath, 1) <> C_PathSep Then
                    Sw_GazPath = FolderBrowserDialog1.SelectedPath & C_PathSep
                Else
                    Sw_GazPath = FolderBrowserDialog1.SelectedPath
                End If
                Txt_GazPath.Text = Sw_GazPath
                Exit Sub
            End If
            Exit Sub
        Catch ex As Exception
        End Try
    End Sub
    'Ver1.AA2.0 PIC

End Class
