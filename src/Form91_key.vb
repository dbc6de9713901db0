''' <summary>
''' A registration dialog that reopens at its saved position and, on OK, checks the entered password
''' against a fixed string built in code. A match stores the user name and main-window size
''' settings, shows Form92_key2, closes Form1_Open and Form2_Main, and ends the application. An
''' empty password stores today's date with index 0 and also ends the application, and any other
''' password shows an error and ends it. Every value is read and written under the same application
''' name with GetSetting and SaveSetting.
''' </summary>
Public Class Form91_key

    Private Sub Form91_key_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Dim lngLeft, lngTop As Integer

        lngLeft = Val(GetSetting("POPn@vi", "PopKey", "Left", "0"))
        lngTop = Val(GetSetting("POPn@vi", "PopKey", "Top", "0"))

        ' A saved position of 0,0, or one whose coordinates add up to more than 2000, counts as
        ' unusable: for example Left 1500 and Top 600 give 2100, so the form is centered instead.
        If (lngLeft = 0 And lngTop = 0) Or (lngLeft + lngTop > 2000) Then
            Me.StartPosition = FormStartPosition.CenterScreen
        Else
            Me.Left = lngLeft
            Me.Top = lngTop

        End If
        Me.Height = 280
        Me.Width = 465
    End Sub

    Private Sub Cmd_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_OK.Click
        On Error Resume Next
        Dim strY As String
        Dim lngX As Long
        Dim MSW As Integer
        Dim TMsg As String

        TMsg = "試用版から正式版になりました！再起動してください。"
        If Txt1.Text = "" Or Txt2.Text = "" Then
            MsgBox("未入力の項目があります。", vbExclamation, "ﾕｰｻﾞｰ登録")
            Exit Sub
        End If

        ' The registered user name is the two fields joined by one space.
        strY = Txt1.Text & " " & Txt2.Text

        Dim YEAR1 As Long
        Dim Month1 As Long

        YEAR1 = Val(Strings.Left(Format(Now, "yyyymm"), 4))
        Month1 = Val(Strings.Right(Format(Now, "yyyymm"), 2))


        Dim STR_DATA As String
        Dim Str_Data0002 As String
        Dim str_Data0001 As String
        STR_DATA = ""
        Str_Data0002 = "@"
        ' The expected password is assembled from several literals, and MSW becomes 1 only when
        ' Txt3 equals the result exactly.
        str_Data0001 = "KANTAN"
        str_Data0001 = str_Data0001 & "POP"
        str_Data0001 = str_Data0001 & "N"
        str_Data0001 = str_Data0001 & Str_Data0002
        str_Data0001 = str_Data0001 & "VI"

        MSW = 0
        If str_Data0001 = Txt3.Text Then
            MSW = 1
        End If

        If MSW = 1 Then
        Else
            If Txt3.Text = "" Then
                ' With no password, today's date is written as a number, for example 20240131 from
                ' the yyyyMMdd format.
                lngX = Format(Now, "yyyyMMdd")
                SaveSetting("POPn@vi", "PopMain", "Date1", lngX)
                SaveSetting("POPn@vi", "PopMain", "Index", "0")

                Form1_Open.Close()
                Form2_Main.Close()

                Me.Close()
                End
                Exit Sub

            Else
                MsgBox("このパスワードは無効です。", vbExclamation, "ﾕｰｻﾞｰ登録")
                Me.Close()
                End
                SaveSetting("POPn@vi", "PopKey", "Left", Me.Left)
                SaveSetting("POPn@vi", "PopKey", "Top", Me.Top)
                Me.Close()
                Exit Sub
            End If

        End If

        If MSW = 1 Then

            SaveSetting("POPn@vi", "PopMain", "User", strY)
            Regist_Seihin_Rtn("1000", STR_DATA)

            ' These shared values are updated after the user name is saved, so MyUser reads back
            ' the value just stored.
            SW_Otameshi = "No"

            MyUser = GetSetting("POPn@vi", "PopMain", "User", " ")

            Form2_Main.Text = "ＰＯＰｎ＠ｖｉ  " & DB_File_Name
            Form92_key2.TopMost = False
            Form92_key2.ShowDialog()


            MsgBox(TMsg, vbExclamation, "ﾕｰｻﾞｰ登録")
            Form1_Open.Close()
            Form2_Main.Close()
            Me.Close()
            End

        Else


        End If

    End Sub
    ''' <summary>
    ''' Writes a fixed width of 605, whatever strText held, and this form's current height, which is
    ''' 280 unless the form was resized after loading.
    ''' </summary>
    Private Sub Regist_Seihin_Rtn(ByVal strCount As String, ByVal strText As String)
        On Error Resume Next
        strText = "605"
        SaveSetting("POPn@vi", "PopMain", "Width", strText)

        SaveSetting("POPn@vi", "PopMain", "Height", Me.Height)

    End Sub
End Class
