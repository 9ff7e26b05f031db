Imports System.IO
Imports Xunit

Public Class FrmUpdateTests
    <Fact>
    Public Sub GetUpdateStartsFirstLineOfHiddenBoxAndDoesNothingWhenEmpty()
        Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Dim script = Path.Combine(folder, "get-update.sh"), started = Path.Combine(folder, "started")
        File.WriteAllText(script, "#!/bin/sh" & vbLf & "touch '" & started & "'" & vbLf)
        Process.Start("chmod", "+x " & script).WaitForExit()
        Using form As New FrmUpdate()
            form.Show()
            form.RTBDetectUpdate.Text = script & vbLf & "second line"
            form.Button1.PerformClick()
            Dim waited = Stopwatch.StartNew()
            Do Until File.Exists(started) OrElse waited.Elapsed.TotalSeconds > 10
                Threading.Thread.Sleep(100)
            Loop
            Assert.True(File.Exists(started))

            form.RTBDetectUpdate.Text = ""
            form.Button1.PerformClick()
        End Using
        Directory.Delete(folder, True)
    End Sub
End Class
