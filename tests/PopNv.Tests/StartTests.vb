''' <summary>
''' The start screen, and the trial's day count.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub First_start_makes_the_folders_copies_the_sample_and_lists_it()
        ' Deleting the whole program folder makes Form1_Open treat this as a first start.
        If IO.Directory.Exists(C_PopPath) Then IO.Directory.Delete(C_PopPath, True)
        Dim f As New Form1_Open
        f.Show()
        ' Show on its own creates the data folder, copies the sample into it, creates the image
        ' folder with hanbg.jpg and lists the sample first.
        Assert.True(IO.File.Exists(C_DatPath & "POP見本.mdb"))
        Assert.True(IO.File.Exists(C_GazPath & "hanbg.jpg"))
        Assert.Equal("POP見本.mdb", f.ListView1.Items(0).Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub List_shows_subfolder_files_by_relative_path_and_leaves_out_the_template()
        IO.Directory.CreateDirectory(C_DatPath & "sub")
        IO.File.Copy(IO.Path.Combine(AppDir, "POP見本.mdb"), C_DatPath & "sub" & C_PathSep & "c.mdb", True)
        ' PopDB.mdb is put straight into the data folder so the list can be shown to leave it out.
        IO.File.Copy(IO.Path.Combine(AppDir, "PopDB.mdb"), C_DatPath & "PopDB.mdb", True)
        Dim f As New Form1_Open
        f.Show()
        Dim names As New List(Of String)
        For Each itm As ListViewItem In f.ListView1.Items
            names.Add(itm.Text)
        Next
        f.Close()
        ' Files in subfolders are listed by their path relative to C_DatPath, joined with
        ' C_PathSep.
        Assert.Contains("sub" & C_PathSep & "c.mdb", names)
        Assert.DoesNotContain("PopDB.mdb", names)

        ' OpenWithNext is given the relative name, and DB_File_Name becomes the full path under
        ' C_DatPath.
        Dim main As Form2_Main = OpenWithNext("sub" & C_PathSep & "c.mdb")
        Assert.Equal(C_DatPath & "sub" & C_PathSep & "c.mdb", DB_File_Name)
        Assert.Equal(4, Body_Max)
    End Sub

    <Fact>
    Public Sub Detail_shows_the_folders_and_reset_restores_the_defaults()
        Dim f As Form1_Open = StartScreen()
        f.Cmd_detail.PerformClick()
        ' Detail grows the form to 615, and Cmd_detail1 shrinks it back to 435.
        Assert.Equal(615, f.Height)
        ' The global is moved away so the reset can be seen restoring C_DatPath in the global and
        ' the text box, and C_GazPath in the stored GPath.
        Sw_DatPath = "elsewhere" & C_PathSep
        f.Cmd_Syoki.PerformClick()
        Assert.Equal(C_DatPath, Sw_DatPath)
        Assert.Equal(C_DatPath, f.Txt_DatPath.Text)
        Assert.Equal(C_GazPath, GetSetting(REG_KEY, "PopMain", "GPath", ""))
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
            ' Here the answer is an Action rather than a button result. It fills the
            ' FolderBrowserDialog's SelectedPath, as if the user had picked other.
            Answering(Sub() f.Cmd_Ref.PerformClick(), New Action(Of CommonDialog)(Sub(d) CType(d, FolderBrowserDialog).SelectedPath = other))
            ' The picked folder gets C_PathSep appended, and the list then holds only the one file
            ' in it.
            Assert.Equal(other & C_PathSep, Sw_DatPath)
            Assert.Equal({"o.mdb"}, f.ListView1.Items.Cast(Of ListViewItem)().Select(Function(x) x.Text).ToArray())
            f.Cmd_Next.PerformClick()
            Assert.Equal(other & C_PathSep & "o.mdb", DB_File_Name)
            ' Next stores the picked folder, with its separator, as DPath.
            Assert.Equal(other & C_PathSep, GetSetting(REG_KEY, "PopMain", "DPath", ""))
            ' A folder with no data file lists none, and Next asks for one instead of opening the
            ' name chosen before.
            Dim empty As String = C_PopPath & C_PathSep & "empty"
            IO.Directory.CreateDirectory(empty)
            Answering(Sub() f.Cmd_Ref.PerformClick(), New Action(Of CommonDialog)(Sub(d) CType(d, FolderBrowserDialog).SelectedPath = empty))
            Assert.Equal(0, f.ListView1.Items.Count)
            ' Exactly one message is shown, and no file is opened.
            Assert.Equal({"ファイルの一覧表を選択してください。"}, Answering(Sub() f.Cmd_Next.PerformClick(), DialogResult.OK).ToArray())
            f.Close()
        Finally
            ' The Finally block restores the stored folder and resets the start screen, so later
            ' tests list C_DatPath again.
            SaveSetting(REG_KEY, "PopMain", "DPath", C_DatPath)
            StartScreen().Cmd_Syoki.PerformClick()
        End Try
    End Sub

    <Fact>
    Public Sub A_stored_folder_wins_and_gets_its_separator()
        Try
            ' The folder is stored without a separator; Init_rtn adds C_PathSep when it loads it.
            SaveSetting(REG_KEY, "PopMain", "DPath", C_PopPath)
            Init_rtn()
            Assert.Equal(C_PopPath & C_PathSep, Sw_DatPath)
        Finally
            SaveSetting(REG_KEY, "PopMain", "DPath", C_DatPath)
            Init_rtn()
        End Try
    End Sub

    <Fact>
    Public Sub Cleared_next_start_box_is_kept_and_opens_the_editor_directly()
        Try
            Dim f As Form1_Open = StartScreen()
            f.Chk_Jikai.Checked = False
            OpenWithNext(CopySample("jikai.mdb"))
            ' The cleared box is stored as NextDisp "0" once Next opens the editor.
            Assert.Equal("0", GetSetting(REG_KEY, "PopMain", "NextDisp", ""))
            ' A new start with no paper sizes read yet: the editor it opens lists the printer's.
            Sw_update = 0
            Editor().Dispose()
            Prn_Max = 0
            Erase PrnTbl
            Dim again As New Form1_Open
            again.Show()
            ' With NextDisp at 0 the new start screen opens the editor itself, and the editor
            ' fills its paper list from the Prn_Max sizes just read.
            Assert.False(again.Chk_Jikai.Checked)
            Assert.True(Editor().Visible)
            Assert.True(Prn_Max > 0)
            Assert.Equal(Prn_Max, Editor().Cbo_Paper.Items.Count)
            again.Close()
        Finally
            SaveSetting(REG_KEY, "PopMain", "NextDisp", "1")
            StartScreen().Chk_Jikai.Checked = True
        End Try
    End Sub

    <Fact>
    Public Sub Trial_warns_from_day_25_and_offers_registration_after_day_31()
        Try
            Dim f As Form1_Open = Nothing
            ' Day 10 shows nothing. The day counts here fit 32 minus the days passed: 27 days
            ' gives 5 left, and 10 days gives the 22 in the version test.
            Assert.Empty(StartAfter(10, f, DialogResult.OK))
            f.Close()
            Dim shown As List(Of String) = StartAfter(27, f, DialogResult.OK)
            Assert.Equal("試用期間が残り少なくなりました。(あと、5日)", shown(0))
            f.Close()
            ' Answering No to registration leaves the start screen hidden with an empty list.
            shown = StartAfter(40, f, DialogResult.No)
            Assert.Equal("試用期間が過ぎました。ﾕｰｻﾞｰ登録しますか？", shown(0))
            Assert.False(f.Visible)
            Assert.Equal(0, f.ListView1.Items.Count)
        Finally
            ' Dating the trial from today restores a fresh trial for the other tests.
            SaveSetting(REG_KEY, "PopMain", "Date1", Format(Now, "yyyyMMdd"))
            Init_rtn()
        End Try
    End Sub

    <Fact>
    Public Sub Version_window_shows_the_days_left()
        Try
            ' A trial begun 10 days ago shows 22 days left.
            SaveSetting(REG_KEY, "PopMain", "Date1", Format(Today.AddDays(-10), "yyyyMMdd"))
            Init_rtn()
            Dim main As Form2_Main = OpenWithNext(CopySample("version.mdb"))
            main.Menu_Version.PerformClick()
            Dim v As Form9_VL = Application.OpenForms.OfType(Of Form9_VL)().Last()
            Assert.Equal("=== 試用版 ===(あと、22日)", v.LabelUser.Text)
            v.Close()
        Finally
            SaveSetting(REG_KEY, "PopMain", "Date1", Format(Now, "yyyyMMdd"))
            Init_rtn()
        End Try
    End Sub

    <Fact>
    Public Sub A_second_start_says_so_and_ends_while_the_first_keeps_running()
        ' Counts the visible Next buttons already on screen, so a rise shows the first copy's
        ' start screen is up.
        Dim before As Integer = Shown("次へ").Count
        Dim first As Process = StartCopy()
        Dim second As Process = Nothing
        Dim sample As String = C_DatPath & "POP見本.mdb"
        Try
            Assert.True(WaitFor(Function() Shown("次へ").Count > before))
            ' The second copy goes no further than its message, so it does not copy the sample back.
            IO.File.Delete(sample)
            second = StartCopy()
            ' The second copy waits on its OK message box and stays running until the box is
            ' clicked.
            Assert.True(WaitFor(Function() Shown("OK").Count > 0))
            Assert.False(second.HasExited)
            Dim ok As Point = Shown("OK")(0)
            ' xdotool clicks the centre of the OK window found by Shown.
            Sh("xdotool mousemove " & ok.X & " " & ok.Y & " click 1")
            ' The second copy should exit within ten seconds of the click. Not recreating the
            ' deleted sample shows it never reached the first-start setup.
            Assert.True(second.WaitForExit(10000))
            Assert.False(IO.File.Exists(sample))
            Assert.False(first.HasExited)
        Finally
            ' Either copy may still be running after a failed check, so each one is killed if
            ' alive and then waited on.
            For Each p As Process In {first, second}
                If p IsNot Nothing AndAlso Not p.HasExited Then p.Kill()
                If p IsNot Nothing Then p.WaitForExit()
            Next
            ' The pointer leaves the place where the copies' windows were, so the next forms do
            ' not look for it in windows that are going away.
            Sh("xdotool mousemove 0 0")
            ' Puts back the sample that was deleted before the second copy started.
            IO.File.Copy(IO.Path.Combine(AppDir, "POP見本.mdb"), sample, True)
        End Try
    End Sub

    ' Starts the program in a process of its own, as the README does.
    Private Function StartCopy() As Process
        ' With shell execution off, mono runs PopNv.exe directly with AppDir as its working
        ' folder.
        Return Process.Start(New ProcessStartInfo("mono", "PopNv.exe") With {.WorkingDirectory = AppDir, .UseShellExecute = False})
    End Function

    ' Runs a shell command and returns its output; its errors (a window gone while it looks) are
    ' dropped.
    Private Function Sh(ByVal command As String) As String
        ' Stderr is sent to /dev/null inside the shell command. Stdout is read to the end before
        ' waiting, so a full pipe cannot stall the child.
        Dim p As Process = Process.Start(New ProcessStartInfo("/bin/sh", "-c '" & command & " 2>/dev/null'") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim output As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return output
    End Function

    ' The centres of the shown X windows named name: under Mono each control is a window named by
    ' its text.
    Private Function Shown(ByVal name As String) As List(Of Point)
        Dim found As New List(Of Point)
        ' Groups: 1 is the window id, 2 the name, 3 and 4 the width and height, 5 and 6 the
        ' absolute left and top. For example, 75x23 at +400+300 gives the centre (437, 311).
        For Each m As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(Sh("xwininfo -root -tree"), "(0x[0-9a-f]+) ""(.*)"": .* (\d+)x(\d+)[+-]\d+[+-]\d+ +\+(-?\d+)\+(-?\d+)")
            ' A second xwininfo call on the id keeps only mapped, viewable windows.
            If m.Groups(2).Value = name AndAlso Sh("xwininfo -id " & m.Groups(1).Value).Contains("IsViewable") Then
                found.Add(New Point(CInt(m.Groups(5).Value) + CInt(m.Groups(3).Value) \ 2, CInt(m.Groups(6).Value) + CInt(m.Groups(4).Value) \ 2))
            End If
        Next
        Return found
    End Function

    ' Starts a new start screen with the trial begun days ago, answering its message box.
    Private Function StartAfter(ByVal days As Integer, ByRef f As Form1_Open, ByVal answer As DialogResult) As List(Of String)
        ' Date1 is written as yyyyMMdd for the given number of days ago. The new screen is handed
        ' back through f so the caller can close or inspect it, while the return value holds the
        ' message texts.
        SaveSetting(REG_KEY, "PopMain", "Date1", Format(Today.AddDays(-days), "yyyyMMdd"))
        Dim screen As New Form1_Open
        f = screen
        Return Answering(Sub() screen.Show(), answer)
    End Function
End Class
