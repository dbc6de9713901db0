Public Class Form92_key2
    Private Sub Cmd_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_OK.Click
        Me.Close()
    End Sub

    Private Sub Cmd_Web_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Web.Click
        ' The platform's browser opens the page (xdg-open here); with none to be had the window stays.
        Try
            System.Diagnostics.Process.Start("http://www.popvendor.example/torokupop.htm")
        Catch ex As Exception
        End Try
    End Sub
End Class
