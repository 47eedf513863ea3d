<Assembly: Apartment(Threading.ApartmentState.STA)>

<TestFixture>
Public Class StartTests

    ''' <summary>
    ''' The built program started at logon reads its share, registers the login and,
    ''' with the trial over and no RegKey.mch, logs so and ends by itself.
    ''' </summary>
    <Test>
    Public Sub StartRegistersTheLoginAndEndsAtTheTrialCheck()
        NewShare()
        WritePolicy(New Dictionary(Of Integer, String))
        Dim Run As New ProcessStartInfo("mono", """" & Path.Combine(ProgramDir, "LimitLogins3Client.exe") & """") With {.UseShellExecute = False, .WorkingDirectory = ProgramDir}
        Using Program As Process = Process.Start(Run)
            Assert.That(Program.WaitForExit(60000), "the program did not end by itself")
        End Using
        Assert.That(File.Exists(Share & "\Data\Logins\" & UserName & "\" & ComputerName & ".lgn"))
        Assert.That(File.Exists(Share & "\Data\ComputerInfo\" & ComputerName & ".lgn"))
        Assert.That(File.Exists(Share & "\Data\Policy\" & UserName & ".ply"))
        Assert.That(ReadLines(ProgramDir & "\Logins.log").Last(), Does.Contain(",The client trial has expired.,Everyone"))
    End Sub

End Class
