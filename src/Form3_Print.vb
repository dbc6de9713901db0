''' <summary>
''' Print window: runs Report1_Zu for the open card on its paper and orientation, shows the page
''' and prints it. While it is open Sw_Preview is 1; closing it lets the editor draw its canvas again.
''' </summary>
Public Class Form3_Print
    Private rpt As New Report1_Zu

    Private Sub Form3_Print_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Cursor = Cursors.WaitCursor
            ' PrnTbl is 1-based and holds the longer side in Height.
            If Sw_Opt2 = 0 Then
                rpt.PageSettings.PaperWidth = PrnTbl(Sw_Opt1 + 1).Width / 100
                rpt.PageSettings.PaperHeight = PrnTbl(Sw_Opt1 + 1).Height / 100
            Else
                rpt.PageSettings.PaperWidth = PrnTbl(Sw_Opt1 + 1).Height / 100
                rpt.PageSettings.PaperHeight = PrnTbl(Sw_Opt1 + 1).Width / 100
            End If
            ' The report draws the card at print scale while Sw_Preview is 1.
            Sw_Preview = 1
            rpt.Run()
            Pic_Page.Image = rpt.Document.Pages(0)
        Catch ex As Exception

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub Cmd_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Print.Click
        Me.Cursor = Cursors.WaitCursor
        rpt.Document.Print()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Cmd_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_OK.Click
        Me.Close()
    End Sub

    Private Sub Form3_Print_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Sw_Preview = 0
        rpt.Dispose()
        Form2_Main.Pic1_Refresh()
    End Sub
End Class
