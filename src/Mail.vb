Imports System.Net.Mail 
Module Mail 
	Public Class Mailer
		''' <summary>
		''' Body is sent as HTML and port 25 is used unless the caller says otherwise.
		''' </summary>
		Public Shared Sub SendMail(ByVal From As String, ByVal [To] As String, ByVal Subject As String, ByVal Body As String, ByVal MailServer As String, Optional ByVal IsBodyHtml As Boolean = True, Optional ByVal MailPort As Integer = 25, Optional ByVal Attachments As String() = Nothing, Optional ByVal AuthUsername As String = Nothing, Optional ByVal AuthPassword As String = Nothing)
			Using Smtp As New SmtpClient(MailServer, MailPort)
				' Mono's MailMessage.Dispose leaves the attachment files open, so they are disposed too.
				Using Message As New MailMessage(From, [To], Subject, Body), MessageAttachments As AttachmentCollection = Message.Attachments

					Message.IsBodyHtml = IsBodyHtml

					' Login is used only when both username and password are given; either one alone sends
					' without credentials.
					If Not(AuthUsername Is Nothing) AndAlso Not(AuthPassword Is Nothing) Then
						Smtp.Credentials = New System.Net.NetworkCredential(AuthUsername, AuthPassword)
					End If

					If Not(Attachments Is Nothing) Then
						For Each attachment As String In Attachments
							' A path that cannot be opened throws here, so no message is sent.
							Message.Attachments.Add(New Attachment(attachment))
						Next
					End If

					Smtp.Send(Message)
				End Using
			End Using
		End Sub 
	End Class
	Sub Main() 
		' New String(2) sets the upper bound, so this holds three paths at indices 0 to 2.
		Mailer.SendMail("someone@mail.example", "someone@mail.example", "Test HTML mail with attachments", "test email <br /> yeah!", "smtp.magnet.ie", True, 25, New String(2) {"c:\file1.txt", "c:\file2.txt", "c:\file3.txt"})

		Mailer.SendMail("someone@mail.example", "someone@mail.example", "Test text-only mail with attachments", "test email yeah!", "smtp.magnet.ie", False, 25, New String(2) {"c:\file1.txt", "c:\file2.txt", "c:\file3.txt"})

		Mailer.SendMail("someone@mail.example", "someone@mail.example", "Test HTML mail with no attachments", "test email <br /> yeah!", "smtp.magnet.ie", True)

		Mailer.SendMail("someone@mail.example", "someone@mail.example", "Test text-only with no attachments and authentication", "test email yeah!", "smtp.magnet.ie", True, 25, Nothing, "MyUsername", "P@$$w0rd")

		Mailer.SendMail("someone@mail.example", "someone@mail.example", "Test text-only with no attachments and authentication #2", "test email yeah!", "mail.magnet.ie", False, 125)
	End Sub 
	
End Module
