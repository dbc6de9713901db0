''' <summary>
''' Lets the user view and change program options kept in the per-user registry area under the
''' "POPn@vi" application: the data and image folders, the display font, two colors, a bar-character
''' flag, a next-display flag and a numeric time value. On load, the form reads each setting into a
''' shared variable. When a key comes back with its sentinel default ("9" or 999), the form writes a
''' real default back to the registry. The browse, font and color buttons update the shared
''' variables and text boxes at once, but only Cmd_OK writes them to the registry. Cmd_Syoki writes
''' defaults immediately. The window position comes from the separate "PopOpt" section.
''' </summary>
Public Class Form93_Option
    Private Sub Form93_Option_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Val turns a missing or non-numeric stored position into 0, which the test below
            ' treats as "no saved position".
            Dim Position_L As Integer = Val(GetSetting("POPn@vi", "PopOpt", "Left", "0"))
            Dim Position_T As Integer = Val(GetSetting("POPn@vi", "PopOpt", "Top", "0"))
            '------------------------- フォーム位置保存取得
            If (Position_L = 0 And Position_T = 0) Or Position_L + Position_T > 2000 Then
                Me.StartPosition = FormStartPosition.CenterScreen
            Else
                Me.Left = Position_L
                Me.Top = Position_T
            End If
            '------------------------- 各共通変数初期化
            Init_rtn()
            '------------------------- フォントのレジストリ取得
            C_Font = GetSetting("POPn@vi", "PopMain", "FONT", "9")
            ' "9" is only the fallback GetSetting returns for an absent key. Seeding the registry
            ' with the Gothic font here means later loads find a stored value.
            If C_Font = "9" Then
                SaveSetting("POPn@vi", "PopMain", "FONT", "ＭＳ ゴシック")
                C_Font = "ＭＳ ゴシック"
            End If
            C_Barchar = GetSetting("POPn@vi", "PopMain", "BARCHAR", "9")
            ' Same sentinel pattern as FONT. An absent BARCHAR is stored as 0, so the checkbox
            ' starts unchecked.
            If C_Barchar = "9" Then
                SaveSetting("POPn@vi", "PopMain", "BARCHAR", "0")
                C_Barchar = 0
            End If
            If C_Barchar = 0 Then
                Chk_Barchar.Checked = False
            Else
                Chk_Barchar.Checked = True
            End If
            Sw_Jikai = GetSetting("POPn@vi", "PopMain", "NextDisp", "9")
            ' An absent NextDisp key is stored as 1, so Chk_Jikai starts checked on a first run.
            If Sw_Jikai = "9" Then
                SaveSetting("POPn@vi", "PopMain", "NextDisp", "1")
                Sw_Jikai = 1
            End If
            ' Shows the value already held in ww_MdbTime. It is not read from the registry in this
            ' method.
            Txt_MdbTime.Text = ww_MdbTime
            '-------------------------  フォントテキストボックス
            Txt_FontName.Text = C_Font
            Txt_DatPath.Text = Sw_DatPath
            Txt_GazPath.Text = Sw_GazPath
            '----------------------------- 色　青
            Sw_Color1 = GetSetting("POPn@vi", "PopMain", "Color1", "999")
            ' 999 marks an absent key. The default &HFF0000 is blue because Win32 colors are
            ' ordered 0x00BBGGRR.
            If Sw_Color1 = 999 Then
                SaveSetting("POPn@vi", "PopMain", "Color1", CStr(&HFF0000))
                Sw_Color1 = &HFF0000
            End If
            ' Shown as a VB hex literal, e.g. 16711680 becomes "&HFF0000", a form that CInt in
            ' Cmd_iro_Click parses back.
            Txt_Color.Text = "&H" & Hex(Sw_Color1)
            ' FromWin32 reads the integer in BGR order, so the label previews the same color the
            ' value stands for.
            lbl_Color.BackColor = ColorTranslator.FromWin32(Sw_Color1)
            Sw_Color2 = GetSetting("POPn@vi", "PopMain", "Color2", "999")
            If Sw_Color2 = 999 Then
                SaveSetting("POPn@vi", "PopMain", "Color2", CStr(&HFF0000))
                Sw_Color2 = &HFF0000
            End If
            Txt_Color2.Text = "&H" & Hex(Sw_Color2)
            lbl_Color2.BackColor = ColorTranslator.FromWin32(Sw_Color2)

            If Sw_Jikai = 0 Then
                Chk_Jikai.Checked = False
            Else
                Chk_Jikai.Checked = True
            End If
            Me.Cursor = Cursors.Default

        Catch ex As Exception
        End Try

    End Sub

    Private Sub Cmd_Font_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Font.Click
        Dim OLDSTYLE As FontStyle = FontStyle.Regular
        Try
            Txt_FontName.Text = C_Font
            ' The label gets the current font name at size 9 Regular so the dialog opens on it.
            ' Only the chosen Name is kept, so size and style picks are dropped.
            Label1.Font = New Font(C_Font, 9, OLDSTYLE)
            FontDialog1.Font = Label1.Font
            Dim RC As DialogResult = FontDialog1.ShowDialog        '================== ダイヤログオープン
            If RC = DialogResult.OK Then
                Txt_FontName.Text = FontDialog1.Font.Name
                C_Font = FontDialog1.Font.Name
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Cmd_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_OK.Click
        Try
            ' The text is compared as a number. Non-numeric or empty input raises a conversion
            ' error, which the Catch reports, so nothing is saved and the form stays open.
            ' Numbers outside 1–10 fall back to 3.
            If Txt_MdbTime.Text > 0 And Txt_MdbTime.Text <= 10 Then
                ww_MdbTime = Txt_MdbTime.Text
            Else
                ww_MdbTime = 3
            End If

            ' Paths are taken from the text boxes, so typed edits count too. Unlike the browse
            ' buttons, typed paths get no trailing C_PathSep added.
            Sw_DatPath = Txt_DatPath.Text
            Sw_GazPath = Txt_GazPath.Text
            ' Every registry write comes after the range check, so a conversion failure above
            ' leaves all stored settings unchanged.
            SaveSetting("POPn@vi", "PopMain", "MDBTIME", ww_MdbTime)
            SaveSetting("POPn@vi", "PopMain", "FONT", C_Font)
            SaveSetting("POPn@vi", "PopMain", "DPath", Sw_DatPath)
            SaveSetting("POPn@vi", "PopMain", "GPath", Sw_GazPath)
            ' Colors are stored as decimal integer text, which the 999 test in the load handler
            ' compares numerically.
            SaveSetting("POPn@vi", "PopMain", "Color1", Sw_Color1)
            SaveSetting("POPn@vi", "PopMain", "Color2", Sw_Color2)
            ' Checkbox states are stored as 1 or 0, the same encoding the load handler maps back
            ' to Checked.
            If Chk_Jikai.Checked Then
                Sw_Jikai = 1
            Else
                Sw_Jikai = 0
            End If

            SaveSetting("POPn@vi", "PopMain", "NextDisp", Sw_Jikai)
            If Chk_Barchar.Checked Then
                C_Barchar = 1
            Else
                C_Barchar = 0
            End If
            SaveSetting("POPn@vi", "PopMain", "BARCHAR", C_Barchar)
            ' The form closes only when every write above has succeeded. Any exception goes to the
            ' message box instead and keeps the form open.
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "オプション")
        End Try

    End Sub

    ' 取消: closes the form; only Cmd_OK writes the edits.
    Private Sub Cmd_CAN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_CAN.Click
        Me.Close()
    End Sub

    Private Sub Cmd_Ref_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Ref.Click
        Try
            ' With no stored path, an empty SelectedPath leaves the dialog at its own default
            ' starting folder.
            If Sw_DatPath <> "" Then
                FolderBrowserDialog1.SelectedPath = Sw_DatPath
            Else
                FolderBrowserDialog1.SelectedPath = ""
            End If
            FolderBrowserDialog1.Description = "データファイルの参照先を指定してください。"
            FolderBrowserDialog1.ShowNewFolderButton = False
            Dim RC As DialogResult = FolderBrowserDialog1.ShowDialog    ' ===キャンセルorその他＝2   戻りコード OK=1
            If RC = DialogResult.OK Then
                ' Appends C_PathSep when the chosen folder lacks it, so the stored path always
                ' ends with the separator. A folder picked without one gets it added once.
                If Strings.Right(FolderBrowserDialog1.SelectedPath, 1) <> C_PathSep Then
                    Sw_DatPath = FolderBrowserDialog1.SelectedPath & C_PathSep
                Else
                    Sw_DatPath = FolderBrowserDialog1.SelectedPath
                End If
                ' Sw_DatPath is updated here right away, but the registry keeps the old value
                ' until Cmd_OK.
                Txt_DatPath.Text = Sw_DatPath
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors Cmd_Ref_Click for the image folder, with the same trailing-separator rule.
    ''' </summary>
    Private Sub Cmd_Pic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Pic.Click
        Try
            If Sw_GazPath <> "" Then
                FolderBrowserDialog1.SelectedPath = Sw_GazPath
            Else
                FolderBrowserDialog1.SelectedPath = ""
            End If

            FolderBrowserDialog1.Description = "画像ファイルの参照先を指定してください。"
            FolderBrowserDialog1.ShowNewFolderButton = False
            Dim RC As DialogResult = FolderBrowserDialog1.ShowDialog    ' ===キャンセルorその他＝2   戻りコード OK=1
            If RC = DialogResult.OK Then
                If Strings.Right(FolderBrowserDialog1.SelectedPath, 1) <> C_PathSep Then
                    Sw_GazPath = FolderBrowserDialog1.SelectedPath & C_PathSep
                Else
                    Sw_GazPath = FolderBrowserDialog1.SelectedPath
                End If
                Txt_GazPath.Text = Sw_GazPath
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub Cmd_iro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_iro.Click
        Try
            ' CInt parses the "&H…" text written by the load handler. Text that does not parse
            ' throws, and the empty Catch then skips the dialog entirely.
            If Trim(Txt_Color.Text) <> "" Then
                ColorDialog1.Color = ColorTranslator.FromWin32(CInt(Txt_Color.Text))
            End If
            Dim RC As DialogResult = ColorDialog1.ShowDialog
            If RC = DialogResult.OK Then
                ' ToWin32 drops the alpha channel and packs the color as BGR, the same encoding
                ' the load handler and Cmd_OK use.
                Sw_Color1 = ColorTranslator.ToWin32(ColorDialog1.Color)
                Txt_Color.Text = "&H" & Hex(Sw_Color1)
                lbl_Color.BackColor = ColorTranslator.FromWin32(Sw_Color1)
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub Txt_DatPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_DatPath.Click
        ' Selecting all on click and on Enter lets a new path be typed over the old one in a
        ' single step.
        Txt_DatPath.SelectAll()
    End Sub

    Private Sub Txt_DatPath_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_DatPath.Enter
        Txt_DatPath.SelectAll()
    End Sub

    Private Sub Txt_GazPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_GazPath.Click
        Txt_GazPath.SelectAll()
    End Sub

    Private Sub Txt_GazPath_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_GazPath.Enter
        Txt_GazPath.SelectAll()
    End Sub

    Private Sub Txt_MdbTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_MdbTime.Click
        Txt_MdbTime.SelectAll()
    End Sub

    Private Sub Txt_MdbTime_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_MdbTime.Enter
        Txt_MdbTime.SelectAll()
    End Sub

    Private Sub Txt_FontName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_FontName.Click
        Txt_FontName.SelectAll()
    End Sub

    Private Sub Txt_FontName_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_FontName.Enter
        Txt_FontName.SelectAll()
    End Sub

    ''' <summary>
    ''' Same flow as Cmd_iro_Click, for the second color and its own text box and preview label.
    ''' </summary>
    Private Sub Cmd_iro2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_iro2.Click
        Try
            If Trim(Txt_Color2.Text) <> "" Then
                ColorDialog1.Color = ColorTranslator.FromWin32(CInt(Txt_Color2.Text))
            End If
            Dim RC As DialogResult = ColorDialog1.ShowDialog
            If RC = DialogResult.OK Then
                Sw_Color2 = ColorTranslator.ToWin32(ColorDialog1.Color)
                Txt_Color2.Text = "&H" & Hex(Sw_Color2)
                lbl_Color2.BackColor = ColorTranslator.FromWin32(Sw_Color2)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Cmd_Syoki_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Syoki.Click
        Try
            ' RC receives the MsgBox result, and only a Yes answer resets anything.
            RC = MsgBox("すべての設定を初期値にしますか？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "オプション")
            If RC = vbYes Then
                ' Unlike other edits on this form, the defaults are written to the registry
                ' immediately rather than waiting for Cmd_OK.
                SaveSetting("POPn@vi", "PopMain", "DPath", C_DatPath)
                Sw_DatPath = C_DatPath
                Txt_DatPath.Text = Sw_DatPath
                SaveSetting("POPn@vi", "PopMain", "GPath", C_GazPath)
                Sw_GazPath = C_GazPath
                Txt_GazPath.Text = Sw_GazPath
                SaveSetting("POPn@vi", "PopMain", "FONT", "ＭＳ ゴシック")
                C_Font = "ＭＳ ゴシック"
                Txt_FontName.Text = C_Font

                SaveSetting("POPn@vi", "PopMain", "BARCHAR", "0")
                C_Barchar = "0"
                If C_Barchar = 0 Then
                    Chk_Barchar.Checked = False
                Else
                    Chk_Barchar.Checked = True
                End If

                SaveSetting("POPn@vi", "PopMain", "NextDisp", "1")
                Sw_Jikai = 1
                If Sw_Jikai = 0 Then
                    Chk_Jikai.Checked = False
                Else
                    Chk_Jikai.Checked = True
                End If

                ' The time value of 3 is reset only in memory and on screen. It reaches the
                ' registry only if Cmd_OK is then pressed.
                Txt_MdbTime.Text = "3"
                ww_MdbTime = 3
                ' Both colors go back to &HFF0000 (blue), matching the default written on first
                ' load.
                SaveSetting("POPn@vi", "PopMain", "Color1", CStr(&HFF0000))
                Sw_Color1 = &HFF0000
                Txt_Color.Text = "&H" & Hex(Sw_Color1)
                lbl_Color.BackColor = ColorTranslator.FromWin32(Sw_Color1)
                SaveSetting("POPn@vi", "PopMain", "Color2", CStr(&HFF0000))
                Sw_Color2 = &HFF0000
                Txt_Color2.Text = "&H" & Hex(Sw_Color2)
                lbl_Color2.BackColor = ColorTranslator.FromWin32(Sw_Color2)
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
