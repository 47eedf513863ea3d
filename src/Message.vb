Imports System.IO
Imports MySql.Data.MySqlClient

''' <summary>
''' Shows a received message and lets the user answer it; the reply reaches the sending computer
''' either as a row in the remote table or as an encrypted file on the share, depending on
''' CheckIfDB.
''' </summary>
Public Class Message

    ''' <summary>
    ''' Sends the reply back to the computer in FromComputerData, in the form RemoteMessage reads.
    ''' </summary>
    Private Sub ReplyBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReplyBtn.Click
        Dim Reply As String = InputBox("Reply to " & UserWhoSentData.Text & ":", "Reply")
        ' InputBox gives "" on Cancel as well as on an empty answer, so both send nothing and
        ' leave the form open.
        If Reply = "" Then Exit Sub
        ' One timestamp is taken before the branch, so the row and the file carry the same send
        ' time, as text in the current culture's format.
        Dim SentTime As String = Now.ToString
        Try
            If MySQL.CheckIfDB = True Then
                Using Conn As New MySqlConnection(MySQL.LoadDBSettings())
                    ' The row is addressed to FromComputerData but carries this user's name and
                    ' domain; the parameters keep the reply text out of the SQL string.
                    Dim Cmd As New MySqlCommand("INSERT INTO remote (ComputerName, UserName, DomainName, TypeOfRemote, RemoteFile, RunAsAdmin, AdminUser, AdminPass, AdminDomain, DateEntered, SoundFile) " &
                                                "VALUES (@ComputerName, @UserName, @DomainName, 'RemoteMessage', @Message, 'True', 'True', 'False', 'False', @Time, '')", Conn)
                    Cmd.Parameters.AddWithValue("@ComputerName", FromComputerData.Text)
                    Cmd.Parameters.AddWithValue("@UserName", MainFrm.UserNameData.Text)
                    Cmd.Parameters.AddWithValue("@DomainName", If(MainFrm.str1DomainName, ""))
                    Cmd.Parameters.AddWithValue("@Message", Reply)
                    Cmd.Parameters.AddWithValue("@Time", SentTime)
                    Conn.Open()
                    Cmd.ExecuteNonQuery()
                End Using
            Else
                ' Marker, sender, computer, reply flag, time, sound flag, loop flag, sound name,
                ' message and enabled flag, each encrypted on its own line.
                Using Writer As New StreamWriter(MainFrm.ServerShareData.Text & "\Data\Remote\Message" & FromComputerData.Text & ".rmt")
                    ' Each target computer has one file name, so a second reply to the same
                    ' computer overwrites the first file. Empty strings are encrypted like any
                    ' other line.
                    For Each Line As String In New String() {"M329J20218KWOIDJFEIWTL", MainFrm.UserNameData.Text, MainFrm.ComputerNameData.Text, "True", SentTime, "False", "False", "", Reply, "True"}
                        Writer.WriteLine(Crypto.Encrypt(Line, "ENCRYPTION_KEY_PLACEHOLDER"))
                    Next
                End Using
            End If
            ' The form closes only after the write succeeded; on any exception it stays open and
            ' the error is only logged.
            Close()
        Catch ex As Exception
            FileFolderInOut.WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        End Try
    End Sub

End Class
