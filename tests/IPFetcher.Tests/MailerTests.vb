Imports System.IO
Imports Xunit

Public Class MailerTests
    Implements IClassFixture(Of SmtpFixture)

    Private ReadOnly Smtp As SmtpFixture

    Public Sub New(ByVal Smtp As SmtpFixture)
        Me.Smtp = Smtp
    End Sub

    <Fact>
    Public Sub HtmlMailArrivesWithBothAttachments()
        Dim files = {Path.Combine(Smtp.MailDir, "first.txt"), Path.Combine(Smtp.MailDir, "second.txt")}
        For Each name In files
            File.WriteAllText(name, "contents of " & name)
        Next
        Mail.Mailer.SendMail("a@mail.example", "b@mail.example", "HTML with two", "<b>hi</b>", "127.0.0.1", MailPort:=Smtp.Port, Attachments:=files)
        Dim received = Smtp.Received("HTML with two")
        Assert.Contains("content-type: text/html", received, StringComparison.OrdinalIgnoreCase)
        For Each name In files
            Assert.Contains("filename=" & Path.GetFileName(name) & vbCrLf, received)
            Assert.Contains(Convert.ToBase64String(Text.Encoding.ASCII.GetBytes("contents of " & name)), received)
        Next
    End Sub

    <Fact>
    Public Sub LoginOnlyWithUsernameAndPasswordAndTextBodyWhenAsked()
        Mail.Mailer.SendMail("a@mail.example", "b@mail.example", "With login", "hi", "127.0.0.1", MailPort:=Smtp.Port, AuthUsername:="Someone", AuthPassword:="secret")
        Assert.Contains("X-Auth-User: Someone" & vbCrLf, Smtp.Received("With login"))

        Mail.Mailer.SendMail("a@mail.example", "b@mail.example", "Username alone", "hi", "127.0.0.1", False, Smtp.Port, AuthUsername:="Someone")
        Dim received = Smtp.Received("Username alone")
        Assert.DoesNotContain("X-Auth-User", received)
        Assert.Contains("text/plain", received, StringComparison.OrdinalIgnoreCase)
    End Sub

    <Fact>
    Public Sub AttachmentThatCannotBeOpenedThrowsAndSendsNothing()
        Dim missing = Path.Combine(Smtp.MailDir, "no such file.txt")
        Assert.ThrowsAny(Of Exception)(Sub() Mail.Mailer.SendMail("a@mail.example", "b@mail.example", "Missing file", "hi", "127.0.0.1", MailPort:=Smtp.Port, Attachments:=New String() {missing}))
        Assert.Null(Smtp.Received("Missing file"))
    End Sub
End Class
