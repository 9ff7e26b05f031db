Public Class FrmUpdate

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' Only the hidden box's first line is opened; an empty box throws, which the Catch
            ' swallows.
            Process.Start(RTBDetectUpdate.Lines(0))
        Catch : End Try
    End Sub
End Class
