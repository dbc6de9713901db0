' Lets the user move and resize Shape1 with the mouse, and sets the position code of the selected
' body item from nine radio buttons. Shape1's mouse events turn their coordinates into the
' parent's by adding Shape1.Left and Top, then pass them to Pic1_MsDown, Pic1_MsMove and
' Pic1_MsUp. Pic1_MsMove keeps its drag state in shared fields: flgDown marks a drag in progress,
' intDirection holds the grabbed edges as bit flags, and sngX/sngY hold the last point so each
' move applies only the delta. While no drag is in progress it hit-tests the pointer against
' Shape1's border and sets the cursor; once dragging, the grabbed edges follow the pointer. The
' radio handler writes to BodyTbl and asks for a redraw through Sw_update and Pic1_Refresh.
Partial Public Class Form2_Main
    Inherits System.Windows.Forms.Form

#Region "★フォーム上部のメニューバーと関連のない(?)Buttonのイベント -------------------------"

    '---------------------------------------------------
#Region "★★★★Shape"

    '   1.画面上のオブジェクトの位置・大きさを変更する処理
    '   変更しようとするオブジェクトのX座標,Y座標,大きさを調べる。それに応じてカーソルの形を変化させる。
    Private Sub Pic1_MsMove(ByVal X As Object, ByVal Y As Object, ByVal sw_Button As Object)
            '   ↓カーソルの下に枠線があるか調べる。
            If Not flgDown Then
                ' Hit-test with a band of 4 on each side of every border line. Corners are tested
                ' first and carry both edge bits (5 = left 1 + top 4), and the edge cases stop 4
                ' short of each corner. Select Case True takes the first match, which settles
                ' overlaps when the shape is narrower than about 8. Example: Left=100, Top=50 and
                ' point (98, 52) lies within 96..104 and 46..54, giving 5 and the NW-SE cursor.
                Select Case True
                    Case (X >= Shape1.Left - 4) And (X <= Shape1.Left + 4) And (Y >= Shape1.Top - 4) And (Y <= Shape1.Top + 4)
                        intDirection = 5 '左上枠
                        intCursor = 8 '左上枠カーソル：ＮＷＳｉｚｅ
                    Case (X >= Shape1.Left - 4) And (X <= Shape1.Left + 4) And (Y >= Shape1.Top + Shape1.Height - 4) And (Y <= Shape1.Top + Shape1.Height + 4)
                        intDirection = 9 '左下枠
                        intCursor = 6 '左下枠カーソル：ＮＥＳｉｚｅ
                    Case (X >= Shape1.Left + Shape1.Width - 4) And (X <= Shape1.Left + Shape1.Width + 4) And (Y >= Shape1.Top - 4) And (Y <= Shape1.Top + 4)
                        intDirection = 6 '右上枠
                        intCursor = 6 '右上枠カーソル：ＮＥＳｉｚｅ
                    Case (X >= Shape1.Left + Shape1.Width - 4) And (X <= Shape1.Left + Shape1.Width + 4) And (Y >= Shape1.Top + Shape1.Height - 4) And (Y <= Shape1.Top + Shape1.Height + 4)
                        intDirection = 10 '右下枠
                        intCursor = 8 '右下枠カーソル：ＮＷＳｉｚｅ
                    Case (X >= Shape1.Left - 4) And (X <= Shape1.Left + 4) And (Y >= Shape1.Top + 4) And (Y <= Shape1.Top + Shape1.Height - 4)
                        intDirection = 1 '左枠
                        intCursor = 9 '左枠カーソル：ＷＥＳｉｚｅ
                    Case (X >= Shape1.Left + 4) And (X <= Shape1.Left + Shape1.Width - 4) And (Y >= Shape1.Top - 4) And (Y <= Shape1.Top + 4)
                        intDirection = 4 '上枠
                        intCursor = 7 '上枠カーソル：ＮＳＳｉｚｅ
                    Case (X >= Shape1.Left + Shape1.Width - 4) And (X <= Shape1.Left + Shape1.Width + 4) And (Y >= Shape1.Top + 4) And (Y <= Shape1.Top + Shape1.Height - 4)
                        intDirection = 2 '右枠
                        intCursor = 9 '右枠カーソル：ＷＥＳｉｚｅ
                    Case (X >= Shape1.Left + 4) And (X <= Shape1.Left + Shape1.Width - 4) And (Y >= Shape1.Top + Shape1.Height - 4) And (Y <= Shape1.Top + Shape1.Height + 4)
                        intDirection = 8 '下枠
                        intCursor = 7 '下枠カーソル：ＮＳＳｉｚｅ
                    ' Strictly inside the border bands: bit 16 moves the whole shape instead of
                    ' resizing it.
                    Case (X >= Shape1.Left + 4) And (X <= Shape1.Left + Shape1.Width - 4) And (Y >= Shape1.Top + 4) And (Y <= Shape1.Top + Shape1.Height - 4)
                        intDirection = 16 '枠内
                        intCursor = 1 'カーソル：矢印
                    ' Outside the shape and its bands: 0 sets no bit, so a drag started here
                    ' changes nothing.
                    Case Else
                        intDirection = 0
                        intCursor = 1 'カーソル：矢印
                End Select
                '   上で選択されたカーソル番号でカーソル表示の変更
                Select Case intCursor
                    ' Cursor numbers from the hit-test pick the form cursor; 1 and any other value
                    ' fall back to the default arrow.
                    Case 6
                        Cursor = System.Windows.Forms.Cursors.SizeNESW '"微調整"
                    Case 7
                        Cursor = System.Windows.Forms.Cursors.SizeNS '"微調整"
                    Case 8
                        Cursor = System.Windows.Forms.Cursors.SizeNWSE '"微調整"
                    Case 9
                        Cursor = System.Windows.Forms.Cursors.SizeWE '"微調整"
                    Case Else
                        Cursor = System.Windows.Forms.Cursors.Default '"デフォルト"
                End Select

            End If
            '    マウスが移動したときの処理
            Select Case sw_Button
                ' No button held: ends any drag, so the next move hit-tests again.
                Case 0
                    flgDown = False

                ' Left button held. If flgDown is not yet set, this move only sets it and the
                ' anchor; later moves apply the deltas.
                Case 1
                    If flgDown Then
                        ' A step that would put Left or Top below zero, make one of the tested
                        ' sizes negative, or bring the dragged top edge within 10 of the bottom, is
                        ' dropped whole. Exit Sub also skips the anchor update, so the next move is
                        ' measured from the same point.
                        If Shape1.Left + (X - sngX) < 0 Or Shape1.Top + (Y - sngY) < 0 Or Shape1.Width - (X - sngX) < 0 _
                        Or Shape1.Height + (Y - sngY) < 0 Or Shape1.Width + (X - sngX) < 0 _
                        Or ((intDirection And 4) > 0 And Shape1.Height - (Y - sngY) < 10) Then Exit Sub
                        ' Left edge: Left moves by dx and Width shrinks by the same amount, so the
                        ' right edge stays put; e.g. dx = -8 from Left=100, Width=200 gives 92 and
                        ' 208.
                        If (intDirection And 1) > 0 Then
                            Shape1.Left = Shape1.Left + (X - sngX)
                            Shape1.Width = Shape1.Width - (X - sngX)
                        End If
                        ' Top edge: same as the left edge, with Top and Height.
                        If (intDirection And 4) > 0 Then
                            Shape1.Top = Shape1.Top + (Y - sngY)
                            Shape1.Height = Shape1.Height - (Y - sngY)
                        End If
                        ' Right and bottom edges only change the size, because Left and Top
                        ' already fix the opposite side. A corner runs two of these blocks, e.g.
                        ' 10 runs the right and bottom ones.
                        If (intDirection And 2) > 0 Then
                            Shape1.Width = Shape1.Width + (X - sngX)
                            sngX = X
                        End If
                        If (intDirection And 8) > 0 Then
                            Shape1.Height = Shape1.Height + (Y - sngY)
                            sngY = Y
                        End If
                        ' Move: shifts the position by the delta and leaves the size alone.
                        If (intDirection And 16) > 0 Then
                            Shape1.Left = Shape1.Left + (X - sngX)
                            Shape1.Top = Shape1.Top + (Y - sngY)
                            sngX = X
                            sngY = Y
                        End If
                        ' Keep Shape1 at least 10 each way after any change.
                        If Shape1.Width < 10 Then Shape1.Width = 10
                        If Shape1.Height < 10 Then Shape1.Height = 10
                    Else
                        flgDown = True
                        sngX = X
                        sngY = Y
                    End If
            End Select
            ' Anchor to the current point on every path that reaches here, including right-button
            ' and no-button moves, so the next delta starts from it.
            sngX = X : sngY = Y
            ' Publish the grabbed edges; during a drag this is the value from the last hit-test,
            ' since the hit-test runs only while flgDown is False.
            ww_Shape = intDirection
    End Sub

    '   Shape1 左クリック
    Private Sub Shape1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Shape1.MouseDown
        ' e.X/e.Y are relative to Shape1; adding its Left/Top gives the same space as
        ' Shape1.Left/Top, which the hit-test compares against.
        Dim X As Single = e.X + Shape1.Left
        Dim Y As Single = e.Y + Shape1.Top
        Call Pic1_MsDown(X, Y)
    End Sub
    '   マウスが動かされたときの処理
    Private Sub Shape1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Shape1.MouseMove
        Dim X As Single = e.X + Shape1.Left
        Dim Y As Single = e.Y + Shape1.Top
            ' Button code for Pic1_MsMove: 1 left, 2 right, 0 none or other. Pic1_MsMove has no
            ' case for 2, so a right-button move neither drags nor ends a drag.
            Select Case e.Button
                Case Windows.Forms.MouseButtons.Left
                    sw_Button = 1
                Case Windows.Forms.MouseButtons.Right
                    sw_Button = 2
                Case Else
                    sw_Button = 0
            End Select
        Call Pic1_MsMove(X, Y, Module_Pop.sw_Button)
    End Sub
    '   マウスボタンが離されたときの処理
    Private Sub Shape1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Shape1.MouseUp
        Dim X As Single = e.X + Shape1.Left
        Dim Y As Single = e.Y + Shape1.Top
        Call Pic1_MsUp(X, Y)
    End Sub
#End Region
    '---------------------------------------------------
#Region "★★★★rdoBtn77"
    ''' <summary>
    ''' One handler for all nine buttons. It reads whichever button is checked when it runs, not the
    ''' sender, and maps rdoBtn1 through rdoBtn9 to pos 0 through 8. If none is checked, pos stays
    ''' as it was but the redraw still happens.
    ''' </summary>
    Private Sub rdoBtn1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoBtn1.CheckedChanged, rdoBtn2.CheckedChanged, rdoBtn3.CheckedChanged, rdoBtn4.CheckedChanged, _
      rdoBtn5.CheckedChanged, rdoBtn6.CheckedChanged, rdoBtn7.CheckedChanged, rdoBtn8.CheckedChanged, rdoBtn9.CheckedChanged

            ' An index of 0 means no item is selected, and then the buttons change nothing, nor do
            ' they while the form sets them itself (Sw_Disp = 1).
            If ww_BodyIX > 0 And Sw_Disp = 0 Then
                i = ww_BodyIX
                Select Case True
                    Case rdoBtn1.Checked
                        BodyTbl(i).pos = 0
                    Case rdoBtn2.Checked
                        BodyTbl(i).pos = 1
                    Case rdoBtn3.Checked
                        BodyTbl(i).pos = 2
                    Case rdoBtn4.Checked
                        BodyTbl(i).pos = 3
                    Case rdoBtn5.Checked
                        BodyTbl(i).pos = 4
                    Case rdoBtn6.Checked
                        BodyTbl(i).pos = 5
                    Case rdoBtn7.Checked
                        BodyTbl(i).pos = 6
                    Case rdoBtn8.Checked
                        BodyTbl(i).pos = 7
                    Case rdoBtn9.Checked
                        BodyTbl(i).pos = 8

                End Select
                ' Return focus to Txt_Moji with the caret at the start and nothing selected.
                Txt_Moji.Focus()
                Txt_Moji.SelectionStart = 0
                Txt_Moji.SelectionLength = 0
                ' Flag the change and redraw Pic1 so the new position shows.
                Sw_update = 1
                Pic1_Refresh()
            End If
    End Sub

#End Region
    '---------------------------------------------------
#End Region
End Class
