' Stand-in for the admin console's encryption of the files it writes for the client.
' Usage: mono Encrypt.exe KEY < plain > encrypted
' Writes each line of standard input encrypted with KEY; an empty line stays empty.
Module Program

    Function Main(ByVal args() As String) As Integer
        If args.Length <> 1 Then
            Console.Error.WriteLine("Usage: Encrypt.exe KEY < plain > encrypted")
            Return 1
        End If

        Dim Key As String = args(0)
        Dim Line As String = Console.In.ReadLine()
        Do While Line IsNot Nothing
            If Line = "" Then
                Console.Out.WriteLine("")
            Else
                Console.Out.WriteLine(Crypto.Encrypt(Line, Key))
            End If
            Line = Console.In.ReadLine()
        Loop
        Return 0
    End Function

End Module
