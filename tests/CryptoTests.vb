''' <summary>
''' The encrypted files as the program reads them: a policy's settings file on the share and the
''' config lines ReadLine gives.
''' </summary>
<TestFixture>
Public Class CryptoTests

    ''' <summary>
    ''' Share mode: ReadClientFile reads the Everyone settings file as the admin console wrote
    ''' it into MainFrm; line 68 is encrypted twice, and the empty lines 38 and 40 keep their old
    ''' values without stopping the lines after them.
    ''' </summary>
    <Test>
    Public Sub ReadClientFileLoadsTheSettingsFileFromTheShare()
        NewShare()
        WritePolicy(New Dictionary(Of Integer, String) From {{2, "3"}, {3, "45"}, {4, "Force PowerOff"}, {41, "2019-12-31"}, {44, "40"}, {67, "French"}, {68, "secret"}, {71, "True"}})
        Main.str38CancelPassword = "kept"
        Main.str40DateOfExpire1 = "kept"
        Main.str71AfterClientAwakesEnforce = False

        FileFolderInOut.ReadClientFile("Everyone")

        Assert.That(Main.PolicySetFromData.Text, [Is].EqualTo("Group"))
        Assert.That(Main.LoginsAllowedData.Text, [Is].EqualTo("3"))
        Assert.That(Main.str40DateOfExpire1, [Is].EqualTo("kept"))
        AssertPolicyLoaded()
    End Sub

    ''' <summary>
    ''' ReadLine gives a line of dmn-setup.dmn; a line encrypted with another key gives no value,
    ''' and the failure goes to Error.log beside the program instead of to the caller.
    ''' </summary>
    <Test>
    Public Sub ReadLineDecryptsALineAndLogsOneOfAnotherKey()
        NewShare()
        Assert.That(FileFolderInOut.ReadLine(ProgramDir & "\dmn-setup.dmn", 2), [Is].EqualTo("localhost"))

        ' "otherhost" encrypted with the key "ANOTHER-KEY"; fixed, so that its padding never passes.
        File.WriteAllLines(Share & "\Other.dmn", {"MUm4G2SZ3seYuik3UsJkrjypc4qu6jGnylhW1mCXlzk="})
        Assert.That(FileFolderInOut.ReadLine(Share & "\Other.dmn", 1), [Is].Null.Or.Empty)
        ' One record, whose stack trace runs over several lines.
        Assert.That(File.ReadAllText(ProgramDir & "\Error.log"), Does.StartWith(UserName & "," & ComputerName & ",").And.Contain("FileFolderInOut.ReadLine"))
    End Sub

End Class
