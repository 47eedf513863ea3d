' Stand-in for the outside SendEmail.exe helper. The client writes Email.txt beside it and starts
' it with no arguments. Email.txt holds twelve lines, all but the empty ones encrypted with the key
' below: 1 marker, 2 authenticated flag, 3 SMTP server ("host" or "host:port"), 4 recipient,
' 5 subject, 6 sender, 7 and 8 empty, 9 body, 10 user name, 11 password, 12 "True".
Module Program

    Const Key As String = "ENCRYPTION_KEY_PLACEHOLDER"
    Const Marker As String = "JWI39SJK2039"

    Function Main() As Integer
        Try
            Dim Folder As String = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
            Dim Lines() As String = File.ReadAllLines(Path.Combine(Folder, "Email.txt"))
            If Lines.Length < 11 Then
                Console.Error.WriteLine("Email.txt has " & Lines.Length & " lines, expected 12.")
                Return 1
            End If

            ' A file without the marker is not from the client: leave without sending.
            If Crypto.Decrypt(Lines(0), Key) <> Marker Then
                Return 0
            End If

            Dim Authenticated As String = Crypto.Decrypt(Lines(1), Key)
            Dim Server As String = Crypto.Decrypt(Lines(2), Key)
            Dim Recipient As String = Crypto.Decrypt(Lines(3), Key)
            Dim Subject As String = Crypto.Decrypt(Lines(4), Key)
            Dim Sender As String = Crypto.Decrypt(Lines(5), Key)
            Dim Body As String = Crypto.Decrypt(Lines(8), Key)
            Dim UserName As String = Crypto.Decrypt(Lines(9), Key)
            Dim Password As String = Crypto.Decrypt(Lines(10), Key)

            Dim Host As String = Server
            Dim Port As Integer = 25
            If Server.Contains(":") Then
                Host = Server.Substring(0, Server.LastIndexOf(":"))
                Port = CInt(Server.Substring(Server.LastIndexOf(":") + 1))
            End If

            Dim Client As New SmtpClient(Host, Port)
            If Authenticated = "True" Then
                Client.Credentials = New NetworkCredential(UserName, Password)
            End If

            Dim Message As New MailMessage(Sender, Recipient, Subject, Body)
            Client.Send(Message)
            Message.Dispose()
            Client.Dispose()
            Return 0
        Catch ex As Exception
            Console.Error.WriteLine(ex.Message)
            If ex.InnerException IsNot Nothing Then Console.Error.WriteLine(ex.InnerException.Message)
            Return 1
        End Try
    End Function

End Module
