''' <summary>
''' Job 1, the start screen, and job 12, the trial's day count.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub First_start_makes_the_folders_copies_the_sample_and_lists_it()
        If IO.Directory.Exists(C_PopPath) Then IO.Directory.Delete(C_PopPath, True)
        Dim f As New Form1_Open
        f.Show()
        Assert.True(IO.File.Exists(C_DatPath & "POP見本.mdb"))
        Assert.True(IO.File.Exists(C_GazPath & "hanbg.jpg"))
        Assert.Equal("POP見本.mdb", f.ListView1.Items(0).Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub List_shows_subfolder_files_by_relative_path_and_leaves_out_the_template()
        IO.Directory.CreateDirectory(C_DatPath & "sub")
        IO.File.Copy(IO.Path.Combine(AppDir, "POP見本.mdb"), C_DatPath & "sub" & C_PathSep & "c.mdb", True)
        IO.File.Copy(IO.Path.Combine(AppDir, "PopDB.mdb"), C_DatPath & "PopDB.mdb", True)
        Dim f As New Form1_Open
        f.Show()
        Dim names As New List(Of String)
        For Each itm As ListViewItem In f.ListView1.Items
            names.Add(itm.Text)
        Next
        f.Close()
        Assert.Contains("sub" & C_PathSep & "c.mdb", names)
        Assert.DoesNotContain("PopDB.mdb", names)

        Dim main As Form2_Main = OpenWithNext("sub" & C_PathSep & "c.mdb")
        Assert.Equal(C_DatPath & "sub" & C_PathSep & "c.mdb", DB_File_Name)
        Assert.Equal(4, Body_Max)
    End Sub

    <Fact>
    Public Sub Detail_shows_the_folders_and_reset_restores_the_defaults()
        Dim f As Form1_Open = StartScreen()
        f.Cmd_detail.PerformClick()
        Assert.Equal(615, f.Height)
        Sw_DatPath = "elsewhere" & C_PathSep
        f.Cmd_Syoki.PerformClick()
        Assert.Equal(C_DatPath, Sw_DatPath)
        Assert.Equal(C_DatPath, f.Txt_DatPath.Text)
        Assert.Equal(C_GazPath, GetSetting("POPn@vi", "PopMain", "GPath", ""))
        f.Cmd_detail1.PerformClick()
        Assert.Equal(435, f.Height)
    End Sub

    <Fact>
    Public Sub Folder_picked_with_detail_is_listed_opened_and_kept()
        Dim other As String = C_PopPath & C_PathSep & "other"
        IO.Directory.CreateDirectory(other)
        IO.File.Copy(IO.Path.Combine(AppDir, "POP見本.mdb"), other & C_PathSep & "o.mdb", True)
        Try
            Dim f As New Form1_Open
            f.Show()
            Answering(Sub() f.Cmd_Ref.PerformClick(), New Action(Of CommonDialog)(Sub(d) CType(d, FolderBrowserDialog).SelectedPath = other))
            Assert.Equal(other & C_PathSep, Sw_DatPath)
            Assert.Equal({"o.mdb"}, f.ListView1.Items.Cast(Of ListViewItem)().Select(Function(x) x.Text).ToArray())
            f.Cmd_Next.PerformClick()
            Assert.Equal(other & C_PathSep & "o.mdb", DB_File_Name)
            Assert.Equal(other & C_PathSep, GetSetting("POPn@vi", "PopMain", "DPath", ""))
            f.Close()
        Finally
            SaveSetting("POPn@vi", "PopMain", "DPath", C_DatPath)
            StartScreen().Cmd_Syoki.PerformClick()
        End Try
    End Sub

    <Fact>
    Public Sub A_stored_folder_wins_and_gets_its_separator()
        Try
            SaveSetting("POPn@vi", "PopMain", "DPath", C_PopPath)
            Init_rtn()
            Assert.Equal(C_PopPath & C_PathSep, Sw_DatPath)
        Finally
            SaveSetting("POPn@vi", "PopMain", "DPath", C_DatPath)
            Init_rtn()
        End Try
    End Sub

    <Fact>
    Public Sub Cleared_next_start_box_is_kept_and_opens_the_editor_directly()
        Try
            Dim f As Form1_Open = StartScreen()
            f.Chk_Jikai.Checked = False
            OpenWithNext(CopySample("jikai.mdb"))
            Assert.Equal("0", GetSetting("POPn@vi", "PopMain", "NextDisp", ""))
            Dim again As New Form1_Open
            again.Show()
            Assert.False(again.Chk_Jikai.Checked)
            Assert.True(Editor().Visible)
            again.Close()
        Finally
            SaveSetting("POPn@vi", "PopMain", "NextDisp", "1")
            StartScreen().Chk_Jikai.Checked = True
        End Try
    End Sub

    <Fact>
    Public Sub Trial_warns_from_day_25_and_offers_registration_after_day_31()
        Try
            Dim f As Form1_Open = Nothing
            Assert.Empty(StartAfter(10, f, DialogResult.OK))
            f.Close()
            Dim shown As List(Of String) = StartAfter(27, f, DialogResult.OK)
            Assert.Equal("試用期間が残り少なくなりました。(あと、5日)", shown(0))
            f.Close()
            shown = StartAfter(40, f, DialogResult.No)
            Assert.Equal("試用期間が過ぎました。ﾕｰｻﾞｰ登録しますか？", shown(0))
            Assert.False(f.Visible)
            Assert.Equal(0, f.ListView1.Items.Count)
        Finally
            SaveSetting("POPn@vi", "PopMain", "Date1", Format(Now, "yyyyMMdd"))
            Init_rtn()
        End Try
    End Sub

    <Fact>
    Public Sub Version_window_shows_the_days_left()
        Try
            SaveSetting("POPn@vi", "PopMain", "Date1", Format(Today.AddDays(-10), "yyyyMMdd"))
            Init_rtn()
            Dim main As Form2_Main = OpenWithNext(CopySample("version.mdb"))
            main.Menu_Version.PerformClick()
            Dim v As Form9_VL = Application.OpenForms.OfType(Of Form9_VL)().Last()
            Assert.Equal("=== 試用版 ===(あと、22日)", v.LabelUser.Text)
            v.Close()
        Finally
            SaveSetting("POPn@vi", "PopMain", "Date1", Format(Now, "yyyyMMdd"))
            Init_rtn()
        End Try
    End Sub

    ' Starts a new start screen with the trial begun days ago, answering its message box.
    Private Function StartAfter(ByVal days As Integer, ByRef f As Form1_Open, ByVal answer As DialogResult) As List(Of String)
        SaveSetting("POPn@vi", "PopMain", "Date1", Format(Today.AddDays(-days), "yyyyMMdd"))
        Dim screen As New Form1_Open
        f = screen
        Return Answering(Sub() screen.Show(), answer)
    End Function
End Class
