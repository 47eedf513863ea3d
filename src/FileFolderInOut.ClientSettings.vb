' Loads the settings for one user or group into the main form's shared fields, then applies them
' to the form's controls and timers. CheckIfDB picks the source. With a database, it reads the
' clientsettings rows that match the name, domain and user/group type. Otherwise, it copies that
' name's ini file from the server share to the application folder and decrypts it one line at a
' time. Both paths write the same MainFrm fields, so any setting that is not found keeps the value
' it held before the call. Once loading ends, the tray icon, remote-action menus, client count and
' layout are set from those fields, automatic intervals may be recalculated, and each stage's
' errors go to WriteErrorLog instead of being raised.
Imports MySql.Data.MySqlClient
Imports System.IO

Partial Module FileFolderInOut

    ''' <summary>
    ''' Every path returns Nothing, and results land in MainFrm fields and controls instead.
    ''' strUserName is both the key in the database query and the ini file name without its
    ''' extension.
    ''' </summary>
    Public Function ReadClientFile(ByVal strUserName As String)
        ' i counts ini lines starting at 1, so its value is the setting's position in the file.
        Dim i As Integer
        ' It is declared As Object, so the later ReadLine and Close calls on it are late-bound.
        Dim objReader As Object

        ' The Users folder is the default when the first list row names neither Group nor Users.
        Dim strShare As String = "Users"

        ' Only the first row of FinalGroupLst decides the kind. An empty list makes Items(0) throw
        ' here, outside any Try, so the exception reaches the caller.
        If MainFrm.FinalGroupLst.Items(0).SubItems(2).Text = "Group" Then
            strShare = "Groups"

            ' PolicySetFromData.Text becomes the dbTypeOfUserGroup query parameter, so only rows
            ' whose type column equals this text are read. If neither branch runs, the text left
            ' from an earlier call is used.
            MainFrm.PolicySetFromData.Text = "Group"

        ElseIf MainFrm.FinalGroupLst.Items(0).SubItems(2).Text = "Users" Then
            strShare = "Users"
            ' The share folder name is plural (Users, Groups), while the type text is singular
            ' (User, Group).
            MainFrm.PolicySetFromData.Text = "User"
        End If

        If CheckIfDB() = True Then

            ' Read data from database
            Dim strSELECT As String = "SELECT * FROM clientsettings " & _
                          "WHERE dbUserGroup=@UserGroup " & _
                          "AND db1DomainName=@DomainName " & _
                          "AND dbTypeOfUserGroup=@TypeOfUserGroup"
            ' LoadDBSettings supplies the connection string. The connection is created before the
            ' Try so that the Finally block can still check its state.
            Dim MyConnection = New MySqlConnection(LoadDBSettings)

            Try

                Dim MyCommand = New MySqlCommand(strSELECT, MyConnection)
                ' The name, domain and type are passed as parameters, not joined into the SQL
                ' text, so quotes in a name do not change the query.
                MyCommand.Parameters.AddWithValue("@UserGroup", strUserName)
                ' The domain used to filter is the current str1DomainName, and each row read then
                ' overwrites it from column 3.
                MyCommand.Parameters.AddWithValue("@DomainName", MainFrm.str1DomainName)
                MyCommand.Parameters.AddWithValue("@TypeOfUserGroup", MainFrm.PolicySetFromData.Text)
                Dim MyReader As MySqlDataReader
                MyConnection.Open()
                MyReader = MyCommand.ExecuteReader

                ' Each matching row is applied in turn, so when there are several matches the last
                ' row read wins. When there are none, every field keeps its earlier value.
                Do While MyReader.Read

                    MainFrm.str1DomainName = MyReader.GetString(3)
                    MainFrm.LoginsAllowedData.Text = MyReader.GetString(4)
                    MainFrm.str2LimitOfLogins = MyReader.GetString(4)
                    MainFrm.SecondsData.Text = MyReader.GetString(5)
                    MainFrm.str3WarningTime = MyReader.GetString(5)
                    MainFrm.str4LLEnforcement = MyReader.GetString(6)
                    MainFrm.str5EnableSound = MyReader.GetString(7)
                    MainFrm.str6WaveFileName = MyReader.GetString(8)
                    MainFrm.str7LoopSound = MyReader.GetString(9)
                    MainFrm.str8TimeResEnabled = MyReader.GetString(10)
                    MainFrm.str9AmountOfTime = MyReader.GetString(11)
                    MainFrm.str10SecMinHr = MyReader.GetString(12)
                    MainFrm.str11TimeRestriction = MyReader.GetString(13)
                    MainFrm.str12SchEnforce = MyReader.GetString(14)
                    MainFrm.str13SpecificTime = MyReader.GetString(15)
                    MainFrm.str14Sunday = MyReader.GetString(16)
                    MainFrm.str15Monday = MyReader.GetString(17)
                    MainFrm.str16Tuesday = MyReader.GetString(18)
                    MainFrm.str17Wednesday = MyReader.GetString(19)
                    MainFrm.str18Thursday = MyReader.GetString(20)
                    MainFrm.str19Friday = MyReader.GetString(21)
                    MainFrm.str20Saturday = MyReader.GetString(22)
                    MainFrm.str21SchEnfEnforcement = MyReader.GetString(23)
                    MainFrm.str22DisableClientIcon = MyReader.GetString(24)
                    MainFrm.str23ClearConnections = MyReader.GetString(25)
                    MainFrm.str24ViewADInfo = MyReader.GetString(26)
                    MainFrm.str25SendLogOff = MyReader.GetString(27)
                    MainFrm.str26SendShutdown = MyReader.GetString(28)
                    MainFrm.str27SendRestart = MyReader.GetString(29)
                    MainFrm.str28LockOutScreen = MyReader.GetString(30)
                    MainFrm.str29EmailServer = MyReader.GetString(31)
                    MainFrm.str30EmailTo = MyReader.GetString(32)
                    MainFrm.str31EmailFrom = MyReader.GetString(33)
                    MainFrm.str32EmailName = MyReader.GetString(34)
                    MainFrm.str33SEmailLogin = MyReader.GetString(35)
                    MainFrm.str34SEmailLogOut = MyReader.GetString(36)
                    MainFrm.str35SEmailExceeded = MyReader.GetString(37)
                    MainFrm.str36SEmailTimeRestriction = MyReader.GetString(38)
                    MainFrm.str37SEmailSpecificTime = MyReader.GetString(39)
                    ' An empty column 40 leaves the earlier cancel password in place, and columns
                    ' 42 and 44 follow the same rule. Every other column is assigned even when it
                    ' is empty.
                    If Not String.IsNullOrEmpty(MyReader.GetString(40)) Then
                        MainFrm.str38CancelPassword = MyReader.GetString(40)
                    End If
                    MainFrm.str39ServerSharePath = MyReader.GetString(41)
                    If Not String.IsNullOrEmpty(MyReader.GetString(42)) Then
                        MainFrm.str40DateOfExpire1 = MyReader.GetString(42)
                    End If
                    ' In the database path only columns 43 and 65 go through Decrypt and the rest
                    ' are stored as read. In the ini path, by contrast, every line is decrypted.
                    MainFrm.str41DateOfExpire = Crypto.Decrypt(MyReader.GetString(43), "YOUR-ENCRYPTION-KEY")
                    If Not String.IsNullOrEmpty(MyReader.GetString(44)) Then
                        MainFrm.str42DateOfExpire3 = MyReader.GetString(44)
                    End If
                    MainFrm.str43EnableRemoteCmds = MyReader.GetString(45)
                    ' Int converts the text to a number and rounds it down, so "45.9" becomes 45.
                    ' The same whole number is also shown in RemoteCommandsIntervalData.
                    MainFrm.str44RemoteConnectionInterval = Int(MyReader.GetString(46))
                    MainFrm.RemoteCommandsIntervalData.Text = Int(MyReader.GetString(46))
                    MainFrm.str45AutomaticRemoteInterval = MyReader.GetString(47)

                    MainFrm.str51ScheduleHour = MyReader.GetString(49)
                    MainFrm.str52ScheduleMinute = MyReader.GetString(50)
                    MainFrm.str53ScheduleAmPm = MyReader.GetString(51)
                    MainFrm.str55TimeEnableSoundChk = MyReader.GetString(52)
                    MainFrm.str56TimeEnableSoundCmbo = MyReader.GetString(53)
                    MainFrm.str57TimeLoopChk = MyReader.GetString(54)
                    MainFrm.str58SchEnableSoundChk = MyReader.GetString(55)
                    MainFrm.str59SchEnableSoundCmbo = MyReader.GetString(56)
                    MainFrm.str60SchLoopChk = MyReader.GetString(57)


                    ' Column 63 is the reload interval, which the automatic calculation below may
                    ' replace.
                    MainFrm.str64ReloadClientSettings = MyReader.GetString(61)
                    MainFrm.str65MessageEnabled = MyReader.GetString(62)
                    MainFrm.str66ReloadSettingsInterval = MyReader.GetString(63)
                    MainFrm.str67ClientLanguage = MyReader.GetString(64)
                    MainFrm.str68Password = Crypto.Decrypt(MyReader.GetString(65), "YOUR-ENCRYPTION-KEY")
                    MainFrm.str69WANEnabled = MyReader.GetString(66)
                    MainFrm.str70SuspendRemoveConnection = MyReader.GetString(67)
                    MainFrm.str71AfterClientAwakesEnforce = MyReader.GetString(68)
                    MainFrm.str73RemoteSuspendEnabled = MyReader.GetString(70)
                    MainFrm.str74SyncReloads = MyReader.GetString(71)
                    MainFrm.str75PoolConnection = MyReader.GetString(72)

                Loop

                ' On the normal path, the reader and the connection are closed here. After an
                ' exception, the Finally block closes the connection.
                MyReader.Close()
                MyConnection.Close()

            Catch ex As Exception
                ' Any failure stops reading midway. Fields already assigned from the current row
                ' keep their new values, and the rest keep their old ones.
                WriteErrorLog("Error - Line(" & Err.Erl & ") - " & "Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
            Finally
                ' The state check avoids a second Close after the normal path and covers
                ' connections left open by an exception.
                If Not MyConnection.State = ConnectionState.Closed Then
                    MyConnection.Close()
                End If
            End Try

            ' The remote commands timer follows str43 once reading is done. If no row matched, the
            ' earlier value decides.
            If MainFrm.str43EnableRemoteCmds = True Then
                MainFrm.ProgressBarScrollTmr.Enabled = True
            Else
                MainFrm.ProgressBarScrollTmr.Enabled = False
            End If

        Else

            ' The file path is share\Ini\Users or Groups\name.ini; for example, share X:\Share,
            ' group Sales gives X:\Share\Ini\Groups\Sales.ini. A missing file means nothing is
            ' read and every field keeps its earlier value.
            If File.Exists(MainFrm.ServerShareData.Text & "\Ini\" & strShare & "\" & strUserName & ".ini") Then

                Try
                    ' The share file is copied over Logins.ini in the application folder, with
                    ' overwrite allowed, and the reader then works on that local copy. Each call
                    ' therefore replaces the previous copy.
                    File.Copy(MainFrm.ServerShareData.Text & "\Ini\" & strShare & "\" & strUserName & ".ini", My.Application.Info.DirectoryPath & "\Logins.ini", True)
                    objReader = New StreamReader(My.Application.Info.DirectoryPath & "\Logins.ini")

                    ' Reading stops when ReadLine returns Nothing at end of file. A file shorter
                    ' than 75 lines leaves the later settings unchanged, and lines beyond 75 match
                    ' no position.
                    Dim myLine As String = objReader.ReadLine
                    Do Until myLine Is Nothing
                        ' i is incremented before the checks, so the first line is handled as
                        ' position 1.
                        i = i + 1

                        ' Each line holds one setting and is decrypted on its own. The If tests
                        ' are independent rather than ElseIf, so positions 2, 3 and 44 each fill
                        ' two targets from the same line.
                        If i = 1 Then MainFrm.str1DomainName = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 2 Then MainFrm.LoginsAllowedData.Text = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 2 Then MainFrm.str2LimitOfLogins = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 3 Then MainFrm.SecondsData.Text = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 3 Then MainFrm.str3WarningTime = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 4 Then MainFrm.str4LLEnforcement = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 5 Then MainFrm.str5EnableSound = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 6 Then MainFrm.str6WaveFileName = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 7 Then MainFrm.str7LoopSound = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 8 Then MainFrm.str8TimeResEnabled = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 9 Then MainFrm.str9AmountOfTime = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 10 Then MainFrm.str10SecMinHr = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 11 Then MainFrm.str11TimeRestriction = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 12 Then MainFrm.str12SchEnforce = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 13 Then MainFrm.str13SpecificTime = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 14 Then MainFrm.str14Sunday = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 15 Then MainFrm.str15Monday = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 16 Then MainFrm.str16Tuesday = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 17 Then MainFrm.str17Wednesday = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 18 Then MainFrm.str18Thursday = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 19 Then MainFrm.str19Friday = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 20 Then MainFrm.str20Saturday = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 21 Then MainFrm.str21SchEnfEnforcement = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 22 Then MainFrm.str22DisableClientIcon = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 23 Then MainFrm.str23ClearConnections = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 24 Then MainFrm.str24ViewADInfo = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 25 Then MainFrm.str25SendLogOff = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 26 Then MainFrm.str26SendShutdown = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 27 Then MainFrm.str27SendRestart = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 28 Then MainFrm.str28LockOutScreen = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 29 Then MainFrm.str29EmailServer = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 30 Then MainFrm.str30EmailTo = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 31 Then MainFrm.str31EmailFrom = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 32 Then MainFrm.str32EmailName = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 33 Then MainFrm.str33SEmailLogin = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 34 Then MainFrm.str34SEmailLogOut = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 35 Then MainFrm.str35SEmailExceeded = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 36 Then MainFrm.str36SEmailTimeRestriction = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 37 Then MainFrm.str37SEmailSpecificTime = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        ' Positions 38, 40, 42, 74 and 75 are applied only when the raw line is
                        ' non-empty, so a blank line keeps the earlier value. Blank lines at other
                        ' positions are still passed to Decrypt.
                        If i = 38 Then If Not String.IsNullOrEmpty(myLine) Then MainFrm.str38CancelPassword = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 39 Then MainFrm.str39ServerSharePath = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 40 Then If Not String.IsNullOrEmpty(myLine) Then MainFrm.str40DateOfExpire1 = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 41 Then MainFrm.str41DateOfExpire = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 42 Then If Not String.IsNullOrEmpty(myLine) Then MainFrm.str42DateOfExpire3 = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 43 Then MainFrm.str43EnableRemoteCmds = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")

                        If MainFrm.str43EnableRemoteCmds = True Then
                            MainFrm.ProgressBarScrollTmr.Enabled = True
                        Else
                            MainFrm.ProgressBarScrollTmr.Enabled = False
                        End If

                        ' Unlike the database path, this interval is stored as decrypted text
                        ' without Int truncation.
                        If i = 44 Then MainFrm.str44RemoteConnectionInterval = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 44 Then MainFrm.RemoteCommandsIntervalData.Text = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 45 Then MainFrm.str45AutomaticRemoteInterval = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")

                        ' Positions 51 onward line up with database columns 49 onward, following
                        ' the offsets noted in the database branch.
                        If i = 51 Then MainFrm.str51ScheduleHour = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 52 Then MainFrm.str52ScheduleMinute = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 53 Then MainFrm.str53ScheduleAmPm = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 55 Then MainFrm.str55TimeEnableSoundChk = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 56 Then MainFrm.str56TimeEnableSoundCmbo = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 57 Then MainFrm.str57TimeLoopChk = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 58 Then MainFrm.str58SchEnableSoundChk = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 59 Then MainFrm.str59SchEnableSoundCmbo = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 60 Then MainFrm.str60SchLoopChk = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")

                        If i = 64 Then MainFrm.str64ReloadClientSettings = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 65 Then MainFrm.str65MessageEnabled = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 66 Then MainFrm.str66ReloadSettingsInterval = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 67 Then MainFrm.str67ClientLanguage = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        ' The result of the first Decrypt is decrypted again before it is stored.
                        If i = 68 Then MainFrm.str68Password = Crypto.Decrypt(Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY"), "YOUR-ENCRYPTION-KEY")
                        If i = 69 Then MainFrm.str69WANEnabled = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 70 Then MainFrm.str70SuspendRemoveConnection = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 71 Then MainFrm.str71AfterClientAwakesEnforce = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 73 Then MainFrm.str73RemoteSuspendEnabled = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 74 Then If Not String.IsNullOrEmpty(myLine) Then MainFrm.str74SyncReloads = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")
                        If i = 75 Then If Not String.IsNullOrEmpty(myLine) Then MainFrm.str75PoolConnection = Crypto.Decrypt(myLine, "YOUR-ENCRYPTION-KEY")

                        myLine = objReader.ReadLine
                    Loop
                    objReader.Close()
                Catch ex As Exception
                    WriteErrorLog("Error - Line(" & Err.Erl & ") - " & "Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
                Finally
                    ' The reader is closed if it was created, which covers an exception partway
                    ' through the file. After a normal pass it has already been closed.
                    If Not objReader Is Nothing Then objReader.Close()
                End Try
            Else
            End If
        End If


        ' This stage runs for both sources, and also when nothing was loaded, in which case it
        ' uses the earlier field values. An exception here skips the remaining steps.
        Try

            ' When str22 is set, the tray icon is hidden; otherwise it is shown.
            If MainFrm.str22DisableClientIcon = True Then
                MainFrm.SysTrayIcon.Visible = False
            Else
                MainFrm.SysTrayIcon.Visible = True
            End If

            ' Each remote-action flag enables or disables its menu item, both of its all-computers
            ' variants and its button together, so these controls always share one state.
            If MainFrm.str27SendRestart = True Then
                MainFrm.RestartToolStripMenuItem2.Enabled = True
                MainFrm.AllOfMyComputersBesidesThisOneToolStripMenuItemNEW.Enabled = True
                MainFrm.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem1NEW.Enabled = True
                MainFrm.RemoteRestartBtn3.Enabled = True
            Else
                MainFrm.RestartToolStripMenuItem2.Enabled = False
                MainFrm.AllOfMyComputersBesidesThisOneToolStripMenuItemNEW.Enabled = False
                MainFrm.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem1NEW.Enabled = False
                MainFrm.RemoteRestartBtn3.Enabled = False
            End If
            If MainFrm.str26SendShutdown = True Then
                MainFrm.ShutdownToolStripMenuItem2.Enabled = True
                MainFrm.AllOfMyComputersBesidesThisOneToolStripMenuItem1NEW.Enabled = True
                MainFrm.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem2NEW.Enabled = True
                MainFrm.RemoteShutdownBtn3.Enabled = True
            Else
                MainFrm.ShutdownToolStripMenuItem2.Enabled = False
                MainFrm.AllOfMyComputersBesidesThisOneToolStripMenuItem1NEW.Enabled = False
                MainFrm.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem2NEW.Enabled = False
                MainFrm.RemoteShutdownBtn3.Enabled = False
            End If
            If MainFrm.str25SendLogOff = True Then
                MainFrm.LogOutToolStripMenuItem2.Enabled = True
                MainFrm.AllOfMyComputersBesidesThisOneToolStripMenuItem4NEW.Enabled = True
                MainFrm.AllOfMyComputersINCLUDINGThisOneToolStripMenuItemNEW.Enabled = True
                MainFrm.RemoteLogoutBtn3.Enabled = True
            Else
                MainFrm.LogOutToolStripMenuItem2.Enabled = False
                MainFrm.AllOfMyComputersBesidesThisOneToolStripMenuItem4NEW.Enabled = False
                MainFrm.AllOfMyComputersINCLUDINGThisOneToolStripMenuItemNEW.Enabled = False
                MainFrm.RemoteLogoutBtn3.Enabled = False
            End If

            ' A single flag governs suspend, hibernate and lock, along with their six
            ' all-computers menu items.
            If MainFrm.str73RemoteSuspendEnabled = True Then
                MainFrm.SuspendToolStripMenuItem2.Enabled = True
                MainFrm.HibernateToolStripMenuItem2.Enabled = True
                MainFrm.LockToolStripMenuItem2.Enabled = True

                MainFrm.AllOfMyComputersExceptThisOneToolStripMenuItemNEW.Enabled = True
                MainFrm.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem5NEW.Enabled = True
                MainFrm.AllOfMyComputersBesidesThisOneToolStripMenuItem3NEW.Enabled = True
                MainFrm.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem4NEW.Enabled = True
                MainFrm.AllOfMyComputersBesidesThisOneToolStripMenuItem2NEW.Enabled = True
                MainFrm.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem3NEW.Enabled = True
            Else
                MainFrm.SuspendToolStripMenuItem2.Enabled = False
                MainFrm.HibernateToolStripMenuItem2.Enabled = False
                MainFrm.LockToolStripMenuItem2.Enabled = False

                MainFrm.AllOfMyComputersExceptThisOneToolStripMenuItemNEW.Enabled = False
                MainFrm.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem5NEW.Enabled = False
                MainFrm.AllOfMyComputersBesidesThisOneToolStripMenuItem3NEW.Enabled = False
                MainFrm.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem4NEW.Enabled = False
                MainFrm.AllOfMyComputersBesidesThisOneToolStripMenuItem2NEW.Enabled = False
                MainFrm.AllOfMyComputersINCLUDINGThisOneToolStripMenuItem3NEW.Enabled = False
            End If

            ' With a database, the client count is the number of computerinfo rows. Otherwise, it
            ' is the number of .ply files in the share's Data\Policy folder. The calculation below
            ' uses this count.
            If CheckIfDB() = True Then
                MainFrm.NoOfCALsOnShareData.Text = MySQLCountRowsInQuery("SELECT * FROM computerinfo")
            Else
                If Directory.Exists(MainFrm.ServerShareData.Text & "\Data\Policy") Then
                    MainFrm.NoOfCALsOnShareData.Text = CountFiles(MainFrm.ServerShareData.Text & "\Data\Policy", "*.ply", False)
                Else
                    ' Without a Policy folder, the count text is left as it was and only turned
                    ' red, so the CLng below may receive non-numeric text.
                    MainFrm.NoOfCALsOnShareData.ForeColor = Color.Red
                End If
            End If


            ' With synced reloads, the remote-connect progress bar and its label are hidden, and
            ' the reload progress bar and its label move up from y 93 to 85 and from y 90 to 83.
            If MainFrm.str74SyncReloads = True Then
                MainFrm.RemoteConnectProgress.Visible = False
                MainFrm.DeleteMeLbl.Visible = False
                MainFrm.ReloadClientProgress.Location = New Point(233, 85)
                MainFrm.ReloadClientDisplayLbl.Location = New Point(496, 83)
            Else
                MainFrm.RemoteConnectProgress.Visible = True
                MainFrm.DeleteMeLbl.Visible = True
                MainFrm.ReloadClientProgress.Location = New Point(233, 93)
                MainFrm.ReloadClientDisplayLbl.Location = New Point(496, 90)
            End If

            ' These are the divisors for the interval formula, and they are reset on every call.
            MainFrm.RemoteExeConnectRate = 30
            MainFrm.ReloadSettingsConnectRate = 1

            ' CLng throws on non-numeric text. That jumps to the Catch below and leaves both
            ' intervals at the values that were read.
            Dim tempReloadPoolConnects As Long
            tempReloadPoolConnects = CLng(MainFrm.NoOfCALsOnShareData.Text)

            ' These codes will evaluate and try to spread the load of data packets from sender to continuously sending the data to the
            ' prioritizing to reduce the loading the data flow
            If MainFrm.str45AutomaticRemoteInterval = True Then
                ' A count of zero skips the recalculation and keeps the loaded intervals. The
                ' calculation runs only when str45 is set.
                If Int(MainFrm.NoOfCALsOnShareData.Text) <> 0 Then

                    ' WAN doubles both results, and the division happens before the doubling. For
                    ' example, with 900 clients LAN gives 900/30 = 30 and 900/1 = 900, while WAN
                    ' gives 60 and 1800.
                    If MainFrm.str69WANEnabled = True Then
                        MainFrm.str44RemoteConnectionInterval = tempReloadPoolConnects / MainFrm.RemoteExeConnectRate * 2
                        MainFrm.str66ReloadSettingsInterval = tempReloadPoolConnects / MainFrm.ReloadSettingsConnectRate * 2
                    Else
                        MainFrm.str44RemoteConnectionInterval = tempReloadPoolConnects / MainFrm.RemoteExeConnectRate
                        MainFrm.str66ReloadSettingsInterval = tempReloadPoolConnects / MainFrm.ReloadSettingsConnectRate
                    End If

                    ' These are lower bounds: the remote interval is at least 30 and the reload
                    ' interval at least 300. For example, 300 clients on LAN gives 10, which is
                    ' raised to 30, and 300, which is kept.
                    If MainFrm.str44RemoteConnectionInterval < 30 Then
                        MainFrm.str44RemoteConnectionInterval = 30
                    End If
                    If MainFrm.str66ReloadSettingsInterval < 300 Then
                        MainFrm.str66ReloadSettingsInterval = 300
                    End If

                    ' On WAN, the floors rise to 45 and 600, checked after the LAN floors. For
                    ' example, 600 clients gives 40, which is raised to 45, and 1200, which is
                    ' kept.
                    If MainFrm.str69WANEnabled = True Then
                        If MainFrm.str44RemoteConnectionInterval < 45 Then
                            MainFrm.str44RemoteConnectionInterval = 45
                        End If
                        If MainFrm.str66ReloadSettingsInterval < 600 Then
                            MainFrm.str66ReloadSettingsInterval = 600
                        End If
                    End If

                End If
            Else
            End If

        Catch ex As Exception
            ' Errors from applying the settings and from the interval calculation are logged here,
            ' and the steps after the failing one are skipped.
            WriteErrorLog("Error - Line(" & Err.Erl & ") - " & "Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        Finally

        End Try


        ' The result is always Nothing, so callers have to read the outcome from MainFrm.
        Return Nothing

    End Function

End Module
