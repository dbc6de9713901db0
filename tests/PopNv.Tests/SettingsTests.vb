''' <summary>
''' Settings, and the help menu.
''' </summary>
Public Class SettingsTests
    <Fact>
    Public Sub Options_are_saved_on_OK_and_reset_at_once()
        Dim main As Form2_Main = OpenWithNext(CopySample("opt.mdb"))
        Try
            main.Menu_Opt.PerformClick()
            Dim opt As Form93_Option = Application.OpenForms.OfType(Of Form93_Option)().Single()
            opt.Txt_MdbTime.Text = "5"
            opt.Chk_Barchar.Checked = True
            opt.Chk_Jikai.Checked = False
            opt.Txt_DatPath.Text = C_PopPath
            opt.Cmd_OK.PerformClick()
            Assert.True(opt.IsDisposed)
            ' Check boxes are stored as "1" or "0", and DPath is stored as typed, without a
            ' trailing separator.
            Assert.Equal({"5", "1", "0", C_PopPath}, {GetSetting(REG_KEY, "PopMain", "MDBTIME", ""), GetSetting(REG_KEY, "PopMain", "BARCHAR", ""),
                                                      GetSetting(REG_KEY, "PopMain", "NextDisp", ""), GetSetting(REG_KEY, "PopMain", "DPath", "")})

            ' A new option form loads its boxes from the stored settings, and the folder comes
            ' back with C_PathSep added.
            opt = New Form93_Option
            opt.Show()
            Assert.Equal("5", opt.Txt_MdbTime.Text)
            Assert.True(opt.Chk_Barchar.Checked)
            Assert.Equal(C_PopPath & C_PathSep, opt.Txt_DatPath.Text)
            ' Answering runs the click, answers the message box with Yes and returns the texts it
            ' showed.
            Dim shown As List(Of String) = Answering(Sub() opt.Cmd_Syoki.PerformClick(), DialogResult.Yes)
            Assert.Equal("すべての設定を初期値にしますか？", shown(0))
            ' The reset writes BARCHAR, NextDisp and DPath straight to the store, before OK or
            ' Cancel is pressed.
            Assert.Equal({"0", "1", C_DatPath}, {GetSetting(REG_KEY, "PopMain", "BARCHAR", ""), GetSetting(REG_KEY, "PopMain", "NextDisp", ""),
                                                 GetSetting(REG_KEY, "PopMain", "DPath", "")})
            opt.Txt_MdbTime.Text = "9"
            ' Cancel closes the form without storing the 9 typed into Txt_MdbTime, so MDBTIME
            ' still reads 5.
            opt.Cmd_CAN.PerformClick()
            Assert.True(opt.IsDisposed)
            Assert.Equal("5", GetSetting(REG_KEY, "PopMain", "MDBTIME", ""))
        Finally
            ' These are the values the later tests expect, and Init_rtn reloads them into the
            ' program's globals.
            SaveSetting(REG_KEY, "PopMain", "MDBTIME", "3")
            SaveSetting(REG_KEY, "PopMain", "DPath", C_DatPath)
            SaveSetting(REG_KEY, "PopMain", "NextDisp", "1")
            SaveSetting(REG_KEY, "PopMain", "BARCHAR", "0")
            Init_rtn()
        End Try
    End Sub

    <Fact>
    Public Sub Folder_menu_makes_the_folders_again()
        Dim main As Form2_Main = OpenWithNext(CopySample("folder.mdb"))
        ' Removes the image folder and all its contents, so the menu has to create the folder and
        ' copy hanbg.jpg again.
        IO.Directory.Delete(C_GazPath, True)
        main.Menu_Folder.PerformClick()
        Assert.True(IO.File.Exists(C_GazPath & "hanbg.jpg"))
    End Sub

    <Fact>
    Public Sub Help_menu_windows_open_and_neither_help_nor_web_page_ends_the_program()
        Dim main As Form2_Main = OpenWithNext(CopySample("help.mdb"))
        ' The help file beside the program is a compiled one (ITSF), and Help hands its name to the
        ' viewer that MONO_HELP_VIEWER names, here a script that writes down what it was given.
        Assert.Equal("ITSF", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(IO.Path.Combine(AppDir, "POPHelp.chm")), 0, 4))
        Dim viewer As String = IO.Path.Combine(C_PopPath, "viewer.sh")
        ' The script writes its first argument into viewer.txt. chmod then makes it executable so
        ' the help viewer can run it.
        IO.File.WriteAllText(viewer, "#!/bin/sh" & vbLf & "echo ""$1"" > """ & viewer & ".txt""" & vbLf)
        Process.Start("chmod", "+x """ & viewer & """").WaitForExit()
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", viewer)
        Answering(Sub() main.Menu_Help.PerformClick(), DialogResult.OK)
        ' The viewer runs as a separate process, so the test polls until its output file appears.
        Assert.True(WaitFor(Function() IO.File.Exists(viewer & ".txt")))
        ' echo ends its output with a newline, and only the bare file name is passed, not a full
        ' path.
        Assert.Equal("POPHelp.chm" & vbLf, IO.File.ReadAllText(viewer & ".txt"))
        Answering(Sub() main.Menu_User.PerformClick(), DialogResult.Cancel)
        main.Menu_User2.PerformClick()
        Dim key2 As Form92_key2 = Application.OpenForms.OfType(Of Form92_key2)().Single()
        ' The web button leaves the window open; only OK disposes it.
        key2.Cmd_Web.PerformClick()
        Assert.False(key2.IsDisposed)
        key2.Cmd_OK.PerformClick()
        Assert.True(key2.IsDisposed)
        Try
            ' The start screen comes back listing the files made since it was shown (help.mdb), in
            ' its one column.
            Dim open As String = DB_File_Name
            main.Menu_Syoki.PerformClick()
            ' Sw_Kidou_Menu becomes 1 when the start screen is reached from the menu. The Finally
            ' block puts it back to 0 so later tests do not start in that mode.
            Assert.Equal(1, Sw_Kidou_Menu)
            Assert.True(StartScreen().Visible)
            Assert.Contains("help.mdb", StartScreen().ListView1.Items.Cast(Of ListViewItem)().Select(Function(x) x.Text))
            Assert.Equal(1, StartScreen().ListView1.Columns.Count)
            ' The editor stays alive behind the start screen.
            Assert.False(main.IsDisposed)
            ' A file picked in its list is not the editor's file until Next opens it.
            StartScreen().ListView1.Items.Cast(Of ListViewItem)().First(Function(x) x.Text = "POP見本.mdb").Selected = True
            Assert.Equal(open, DB_File_Name)
        Finally
            Sw_Kidou_Menu = 0
        End Try
    End Sub
End Class
