''' <summary>
''' Shows a fixed-size window that restores its saved screen position, shows either the user's name
''' or a trial countdown, and shows the version; OK closes it and the web button opens a page.
''' </summary>
Public Class Form9_VL

    Private Sub Form9_VL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim i1, i2 As Integer
        Me.Cursor = Cursors.WaitCursor

        Me.Cursor = Cursors.Default

        i1 = Val(GetSetting("POPn@vi", "PopMake", "Left", "0"))
        i2 = Val(GetSetting("POPn@vi", "PopMake", "Top", "0"))

        ' Both values at zero, or a sum above 2000, count as no usable position; for example, Left
        ' 1500 plus Top 600 is 2100, so the form is centred instead.
        If (i1 = 0 And i2 = 0) Or (i1 + i2) > 2000 Then
            '前回の位置情報が無い場合は、中央に表示する
            Me.StartPosition = FormStartPosition.CenterScreen
        Else
            'デフォルトのレジストリに保存されたウインドウの位置を復元する
            Me.Left = i1
            Me.Top = i2
        End If

        Me.Cursor = Cursors.Default

        If SW_Otameshi = "Yes" Then
            ' Days left is 32 minus SV_DATE3, so an SV_DATE3 of 30 shows 2.
            LabelUser.Text = "=== 試用版 ===" & "(あと、" & 32 - SV_DATE3 & "日)"
        Else
            LabelUser.Text = MyUser & "　様"
        End If

        Label_Version.Text = C_Version
        Me.Height = 485
        Me.Width = 530

    End Sub

    Private Sub Cmd_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_OK.Click
        Me.Close()
    End Sub

    Private Sub Cmd_Web_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Web.Click
        ' The platform's browser opens the page (xdg-open here); with none to be had the window stays.
        Try
            System.Diagnostics.Process.Start("http://www.popsoft.example/")
        Catch ex As Exception
        End Try
    End Sub

End Class
