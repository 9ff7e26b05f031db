Imports System.IO

''' <summary>
''' Starts stubs/smtp_server.py on a free port into a temp folder for the mail tests, and stops it at the end.
''' </summary>
Public Class SmtpFixture
    Implements IDisposable

    Public ReadOnly Port As Integer
    Public ReadOnly MailDir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly Server As Process

    Public Sub New()
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Port = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        listener.Stop()
        Dim folder = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(folder, "stubs", "smtp_server.py"))
            folder = Path.GetDirectoryName(folder)
        Loop
        Dim start As New ProcessStartInfo("/usr/bin/python3", String.Format("""{0}"" ""{1}"" {2}", Path.Combine(folder, "stubs", "smtp_server.py"), MailDir, Port))
        start.UseShellExecute = False
        start.RedirectStandardOutput = True
        Server = Process.Start(start)
        Server.StandardOutput.ReadLine()
    End Sub

    ''' <summary>The mail received with this subject, or Nothing.</summary>
    Public Function Received(ByVal Subject As String) As String
        For Each mail In Directory.GetFiles(MailDir, "*.eml")
            Dim text = File.ReadAllText(mail)
            If text.Contains("Subject: " & Subject & vbCrLf) Then Return text
        Next
        Return Nothing
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Server.Kill()
        Server.WaitForExit()
        Directory.Delete(MailDir, True)
    End Sub
End Class
