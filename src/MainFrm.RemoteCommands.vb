' Click handlers on the main form that turn the user's choices on the computer-connections tab
' into remote power and session commands. Each handler asks for Yes/No confirmation and then hands
' an action name (PowerOff, LogOff, Reboot, Suspend, Hibernate or Lock) to FileFolderInOut;
' nothing is sent on No. The button handler targets the computers selected in ComputersLst by
' their item text. The context-menu handlers instead target all of the user's computers with
' either the "All" or the "AllExcept" scope string. Before asking, those handlers count the user's
' logins, from the computerinfo table when MySQL.CheckIfDB is True and otherwise from .lgn files
' on the server share, and show that count in the prompt.
Imports MySql.Data.MySqlClient
Imports System.IO

Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form


#Region " Manage ComputerConnections Tab "
    ''' <summary>
    ''' Sends PowerOff to each computer selected in ComputersLst, one CreateRemoteEnforcement call
    ''' per selected item, passing the item's text as the target.
    ''' </summary>
    Private Sub RemoteShutdownBtn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoteShutdownBtn3.Click
        ' Any runtime error in this handler is skipped and execution resumes at the next
        ' statement, so a failure on one item does not stop the loop and nothing is logged.
        On Error Resume Next
        Dim ConfirmResult As MsgBoxResult = MsgBox("Are you sure you want to remotely power off the selected computer(s)?", MsgBoxStyle.YesNo, "Are you sure?")
        ' Only a Yes answer proceeds; No leaves the handler without sending anything.
        If ConfirmResult = MsgBoxResult.Yes Then
            ' i is the position within SelectedItems; it starts at 0 and rises by one per pass, so
            ' with three items selected the calls use Item(0), Item(1) and Item(2) in that order.
            Dim i = 0
            ' With nothing selected, Item(0) raises an error that On Error Resume Next skips; the
            ' For Each below then runs zero times, so no enforcement is created.
            Dim lvItem = ComputersLst.SelectedItems.Item(i)
            For Each lvItem In ComputersLst.SelectedItems
                ' The target comes from SelectedItems.Item(i) rather than the loop variable; both
                ' walk the same collection in the same order, so they name the same item.
                FileFolderInOut.CreateRemoteEnforcement("PowerOff", ComputersLst.SelectedItems.Item(i).text)
                i += 1
            Next
        End If
    End Sub

    ''' <summary>
    ''' Delegates entirely to FileFolderInOut.FindComputerConnections; there is no error trap here,
    ''' so an exception from that call is not written to the error log by this method.
    ''' </summary>
    Private Sub RefreshLoggedInComputersBtn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshLoggedInComputersBtn3.Click
        FileFolderInOut.FindComputerConnections()
    End Sub
#End Region

#Region " Manage ComputerConnections Tab Context Menu Items "

#Region " Logoff Section "
    ''' <summary>
    ''' Logs off every computer the user is logged into except this one, after confirmation; the
    ''' trailing comment, not the handler name, tells which action this is, and the first argument
    ''' passed to CreateRemoteEnforcementByComputerName is what selects it.
    ''' </summary>
    Private Sub AllOfMyComputersBesidesThisOneToolStripMenuItem4NEW_Click(sender As Object, e As EventArgs) Handles AllOfMyComputersBesidesThisOneToolStripMenuItem4NEW.Click 'Logoff
        Try
            ' Stays 0 when neither source yields a count, for example when the user's login folder
            ' does not exist; the prompt then reports 0 computers.
            Dim TotalComputerCount As Integer = 0
            ' When CheckIfDB is True the count is the number of computerinfo rows for this domain
            ' and user name; otherwise it falls back to the login files on the server share.
            If MySQL.CheckIfDB = True Then
                ' If(x, "") turns a Nothing domain or user name into an empty string before
                ' EscapeString, and escaping keeps quotes in either value from ending the quoted
                ' literals in the query.
                TotalComputerCount = MySQL.MySQLCountRowsInQuery("SELECT * FROM computerinfo WHERE DomainName='" & MySqlHelper.EscapeString(If(str1DomainName, "")) & "' AND UserName='" & MySqlHelper.EscapeString(If(UserNameData.Text, "")) & "'")
            Else
                ' The folder path is str39ServerSharePath plus \Data\Logins\ plus the user name
                ' from UserNameData, giving one folder per user; the existence check means
                ' CountFiles is only called on a folder that is present.
                If System.IO.Directory.Exists(str39ServerSharePath & "\Data\Logins\" & UserNameData.Text) Then
                    ' Each *.lgn file in the folder counts as one logged-in computer, so three
                    ' files give a count of 3 and a prompt reading 3 computer(s) including this
                    ' one.
                    TotalComputerCount = FileFolderInOut.CountFiles(str39ServerSharePath & "\Data\Logins\" & UserNameData.Text, "*.lgn", False) 'This is individual to the user.
                End If
            End If

            ' The count is shown to the user here and the prompt says it includes this computer,
            ' so a count of 1 means this is the only login.
            Dim EnforcementResults As MsgBoxResult = MsgBox("Are you sure you want to Remotely Log off all remote computers that you are currently logged into? (Not Including this one)" & vbNewLine & vbNewLine & "You are currently logged into " & TotalComputerCount & " computer(s) including this one.", MsgBoxStyle.YesNo, "Are you sure?")
            If EnforcementResults = MsgBoxResult.Yes Then
                ' Exactly 1 means this computer is the only one, so no enforcement is created.
                ' Only 1 is tested: a count of 0, as when the login folder is missing, still falls
                ' through to the Else and issues the AllExcept request.
                If TotalComputerCount = 1 Then
                    MsgBox("There are no other computer logged in.", MsgBoxStyle.Information, "No other computers are Logged In")
                Else
                    ' AllExcept is the scope string that sets this handler apart from the
                    ' INCLUDING variant below, which passes All with the same action name.
                    FileFolderInOut.CreateRemoteEnforcementByComputerName("LogOff", "AllExcept")
                End If
            End If
        Catch ex As Exception
            ' Any exception while counting, prompting or creating the enforcement ends the handler
            ' and is written to the error log with its number, stack trace and description instead
            ' of reaching the user.
            FileFolderInOut.WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Same count and confirmation as the handler above, but LogOff goes out with the All scope so
    ''' this computer is included, and there is no single-login check: with a count of 1 the user
    ''' can still log off this computer alone.
    ''' </summary>
    Private Sub AllOfMyComputersINCLUDINGThisOneToolStripMenuItemNEW_Click(sender As Object, e As EventArgs) Handles AllOfMyComputersINCLUDINGThisOneToolStripMenuItemNEW.Click 'Logoff
        Try
            Dim TotalComputerCount As Integer = 0
            If MySQL.CheckIfDB = True Then
                TotalComputerCount = MySQL.MySQLCountRowsInQuery("SELECT * FROM computerinfo WHERE DomainName='" & MySqlHelper.EscapeString(If(str1DomainName, "")) & "' AND UserName='" & MySqlHelper.EscapeString(If(UserNameData.Text, "")) & "'")
            Else
                If System.IO.Directory.Exists(str39ServerSharePath & "\Data\Logins\" & UserNameData.Text) Then
                    TotalComputerCount = FileFolderInOut.CountFiles(str39ServerSharePath & "\Data\Logins\" & UserNameData.Text, "*.lgn", False) 'This is individual to the user.
                End If
            End If

            Dim EnforcementResults As MsgBoxResult = MsgBox("Are you sure you want to Remotely Log off all remote computers that you are currently logged into? (INCLUDING this one)" & vbNewLine & vbNewLine & "You are currently logged into " & TotalComputerCount & " computer(s) including this one.", MsgBoxStyle.YesNo, "Are you sure?")
            If EnforcementResults = MsgBoxResult.Yes Then
                ' Runs for any count, 0 included, since the prompt is the only gate here.
                FileFolderInOut.CreateRemoteEnforcementByComputerName("LogOff", "All")
            End If
        Catch ex As Exception
            FileFolderInOut.WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        Finally
        End Try
    End Sub
#End Region

#Region " Restart Section "
    ''' <summary>
    ''' Restart counterpart of the AllExcept log-off handler: identical counting and the same
    ''' count-of-1 guard, with Reboot as the action name.
    ''' </summary>
    Private Sub AllOfMyComputersBesidesThisOneToolStripMenuItemNEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllOfMyComputersBesidesThisOneToolStripMenuItemNEW.Click 'Restart
        Try
            Dim TotalComputerCount As Integer = 0
            If MySQL.CheckIfDB = True Then
                TotalComputerCount = MySQL.MySQLCountRowsInQuery("SELECT * FROM computerinfo WHERE DomainName='" & MySqlHelper.EscapeString(If(str1DomainName, "")) & "' AND UserName='" & MySqlHelper.EscapeString(If(UserNameData.Text, "")) & "'")
            Else
                If System.IO.Directory.Exists(str39ServerSharePath & "\Data\Logins\" & UserNameData.Text) Then
                    TotalComputerCount = FileFolderInOut.CountFiles(str39ServerSharePath & "\Data\Logins\" & UserNameData.Text, "*.lgn", False) 'This is individual to the user.
                End If
            End If

            Dim EnforcementResults As MsgBoxResult = MsgBox("Are you sure you want to Remotely Restart all remote computers that you are currently logged into? (Not Including this one)" & vbNewLine & vbNewLine & "You are currently logged into " & TotalComputerCount & " computer(s) including this one.", MsgBoxStyle.YesNo, "Are you sure?")
            If EnforcementResults = MsgBoxResult.Yes Then
                ' A count of 1 shows an information box and stops; any other count, 0 included,
                ' goes on to the Reboot request.
                If TotalComputerCount = 1 Then
                    MsgBox("There are no other computer logged in.", MsgBoxStyle.Information, "No other computers are Logged In")
                Else
                    FileFolderInOut.CreateRemoteEnforcementByComputerName("Reboot", "AllExcept")
                End If
            End If
        Catch ex As Exception
            FileFolderInOut.WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Reboot with the All scope, so after confirmation this computer is included with the others;
    ''' no count check is made before sending.
    ''' </summary>
    Private Sub AllOfMyComputersINCLUDINGThisOneToolStripMenuItem1NEW_Click(sender As Object, e As EventArgs) Handles AllOfMyComputersINCLUDINGThisOneToolStripMenuItem1NEW.Click 'Restart
        Try
            Dim TotalComputerCount As Integer = 0
            If MySQL.CheckIfDB = True Then
                TotalComputerCount = MySQL.MySQLCountRowsInQuery("SELECT * FROM computerinfo WHERE DomainName='" & MySqlHelper.EscapeString(If(str1DomainName, "")) & "' AND UserName='" & MySqlHelper.EscapeString(If(UserNameData.Text, "")) & "'")
            Else
                If System.IO.Directory.Exists(str39ServerSharePath & "\Data\Logins\" & UserNameData.Text) Then
                    TotalComputerCount = FileFolderInOut.CountFiles(str39ServerSharePath & "\Data\Logins\" & UserNameData.Text, "*.lgn", False) 'This is individual to the user.
                End If
            End If

            Dim EnforcementResults As MsgBoxResult = MsgBox("Are you sure you want to Remotely Restart all remote computers that you are currently logged into? (INCLUDING this one)" & vbNewLine & vbNewLine & "You are currently logged into " & TotalComputerCount & " computer(s) including this one.", MsgBoxStyle.YesNo, "Are you sure?")
            If EnforcementResults = MsgBoxResult.Yes Then
                FileFolderInOut.CreateRemoteEnforcementByComputerName("Reboot", "All")
            End If
        Catch ex As Exception
            FileFolderInOut.WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        Finally
        End Try
    End Sub
#End Region

#Region " Poweroff Section "
    ''' <summary>
    ''' Power-off for all of the user's computers except this one; unlike RemoteShutdownBtn3_Click
    ''' it targets by scope string rather than by the names selected in ComputersLst, and it traps
    ''' errors with Try/Catch instead of On Error Resume Next.
    ''' </summary>
    Private Sub AllOfMyComputersBesidesThisOneToolStripMenuItem1NEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllOfMyComputersBesidesThisOneToolStripMenuItem1NEW.Click 'RemotePowerDown
        Try
            Dim TotalComputerCount As Integer = 0
            If MySQL.CheckIfDB = True Then
                TotalComputerCount = MySQL.MySQLCountRowsInQuery("SELECT * FROM computerinfo WHERE DomainName='" & MySqlHelper.EscapeString(If(str1DomainName, "")) & "' AND UserName='" & MySqlHelper.EscapeString(If(UserNameData.Text, "")) & "'")
            Else
                If System.IO.Directory.Exists(str39ServerSharePath & "\Data\Logins\" & UserNameData.Text) Then
                    TotalComputerCount = FileFolderInOut.CountFiles(str39ServerSharePath & "\Data\Logins\" & UserNameData.Text, "*.lgn", False) 'This is individual to the user.
                End If
            End If

            Dim EnforcementResults As MsgBoxResult = MsgBox("Are you sure you want to Remotely Shutdown all remote computers that you are currently logged into? (Not Including this one)" & vbNewLine & vbNewLine & "You are currently logged into " & TotalComputerCount & " computer(s) including this one.", MsgBoxStyle.YesNo, "Are you sure?")
            If EnforcementResults = MsgBoxResult.Yes Then
                If TotalComputerCount = 1 Then
                    MsgBox("There are no other computer logged in.", MsgBoxStyle.Information, "No other computers are Logged In")
                Else
                    ' PowerOff is the same action name the button handler sends per selected
                    ' computer, here sent once with the AllExcept scope.
                    FileFolderInOut.CreateRemoteEnforcementByComputerName("PowerOff", "AllExcept")
                End If
            End If
        Catch ex As Exception
            FileFolderInOut.WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Sends PowerOff with the All scope after confirmation, with no check on the count.
    ''' </summary>
    Private Sub AllOfMyComputersINCLUDINGThisOneToolStripMenuItem2NEW_Click(sender As Object, e As EventArgs) Handles AllOfMyComputersINCLUDINGThisOneToolStripMenuItem2NEW.Click 'RemotePowerDown
        Try
            Dim TotalComputerCount As Integer = 0
            If MySQL.CheckIfDB = True Then
                TotalComputerCount = MySQL.MySQLCountRowsInQuery("SELECT * FROM computerinfo WHERE DomainName='" & MySqlHelper.EscapeString(If(str1DomainName, "")) & "' AND UserName='" & MySqlHelper.EscapeString(If(UserNameData.Text, "")) & "'")
            Else
                If System.IO.Directory.Exists(str39ServerSharePath & "\Data\Logins\" & UserNameData.Text) Then
                    TotalComputerCount = FileFolderInOut.CountFiles(str39ServerSharePath & "\Data\Logins\" & UserNameData.Text, "*.lgn", False) 'This is individual to the user.
                End If
            End If

            Dim EnforcementResults As MsgBoxResult = MsgBox("Are you sure you want to Remotely Shutdown all remote computers that you are currently logged into? (INCLUDING this one)" & vbNewLine & vbNewLine & "You are currently logged into " & TotalComputerCount & " computer(s) including this one.", MsgBoxStyle.YesNo, "Are you sure?")
            If EnforcementResults = MsgBoxResult.Yes Then
                FileFolderInOut.CreateRemoteEnforcementByComputerName("PowerOff", "All")
            End If
        Catch ex As Exception
            FileFolderInOut.WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        Finally
        End Try
    End Sub
#End Region

#Region " Suspend Section "
    ''' <summary>
    ''' Suspend with the AllExcept scope; its guard and messages follow the other AllExcept
    ''' handlers, so a count of exactly 1 ends with an information box.
    ''' </summary>
    Private Sub AllOfMyComputersBesidesThisOneToolStripMenuItem2NEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllOfMyComputersBesidesThisOneToolStripMenuItem2NEW.Click 'RemoteSuspend
        Try
            Dim TotalComputerCount As Integer = 0
            If MySQL.CheckIfDB = True Then
                TotalComputerCount = MySQL.MySQLCountRowsInQuery("SELECT * FROM computerinfo WHERE DomainName='" & MySqlHelper.EscapeString(If(str1DomainName, "")) & "' AND UserName='" & MySqlHelper.EscapeString(If(UserNameData.Text, "")) & "'")
            Else
                If System.IO.Directory.Exists(str39ServerSharePath & "\Data\Logins\" & UserNameData.Text) Then
                    TotalComputerCount = FileFolderInOut.CountFiles(str39ServerSharePath & "\Data\Logins\" & UserNameData.Text, "*.lgn", False) 'This is individual to the user.
                End If
            End If

            Dim EnforcementResults As MsgBoxResult = MsgBox("Are you sure you want to Remotely Suspend all remote computers that you are currently logged into? (Not including this one)" & vbNewLine & vbNewLine & "You are currently logged into " & TotalComputerCount & " computer(s) including this one.", MsgBoxStyle.YesNo, "Are you sure?")
            If EnforcementResults = MsgBoxResult.Yes Then
                If TotalComputerCount = 1 Then
                    MsgBox("There are no other computers logged in.", MsgBoxStyle.Information, "No other computers are Logged In")
                Else
                    FileFolderInOut.CreateRemoteEnforcementByComputerName("Suspend", "AllExcept")
                End If
            End If
        Catch ex As Exception
            FileFolderInOut.WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Suspend with the All scope; confirmation is the only condition before the request is
    ''' created.
    ''' </summary>
    Private Sub AllOfMyComputersINCLUDINGThisOneToolStripMenuItem3NEW_Click(sender As Object, e As EventArgs) Handles AllOfMyComputersINCLUDINGThisOneToolStripMenuItem3NEW.Click 'RemoteSuspend
        Try
            Dim TotalComputerCount As Integer = 0
            If MySQL.CheckIfDB = True Then
                TotalComputerCount = MySQL.MySQLCountRowsInQuery("SELECT * FROM computerinfo WHERE DomainName='" & MySqlHelper.EscapeString(If(str1DomainName, "")) & "' AND UserName='" & MySqlHelper.EscapeString(If(UserNameData.Text, "")) & "'")
            Else
                If System.IO.Directory.Exists(str39ServerSharePath & "\Data\Logins\" & UserNameData.Text) Then
                    TotalComputerCount = FileFolderInOut.CountFiles(str39ServerSharePath & "\Data\Logins\" & UserNameData.Text, "*.lgn", False) 'This is individual to the user.
                End If
            End If

            Dim EnforcementResults As MsgBoxResult = MsgBox("Are you sure you want to Remotely Suspend all remote computers that you are currently logged into? (INCLUDING this one)" & vbNewLine & vbNewLine & "You are currently logged into " & TotalComputerCount & " computer(s) including this one.", MsgBoxStyle.YesNo, "Are you sure?")
            If EnforcementResults = MsgBoxResult.Yes Then
                FileFolderInOut.CreateRemoteEnforcementByComputerName("Suspend", "All")
            End If
        Catch ex As Exception
            FileFolderInOut.WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        Finally
        End Try
    End Sub
#End Region

#Region " Hibernate Section "
    ''' <summary>
    ''' Hibernate with the AllExcept scope, following the same count, confirm, guard and send
    ''' sequence as the first log-off handler.
    ''' </summary>
    Private Sub AllOfMyComputersBesidesThisOneToolStripMenuItem3NEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllOfMyComputersBesidesThisOneToolStripMenuItem3NEW.Click 'RemoteHibernate
        Try
            Dim TotalComputerCount As Integer = 0
            If MySQL.CheckIfDB = True Then
                TotalComputerCount = MySQL.MySQLCountRowsInQuery("SELECT * FROM computerinfo WHERE DomainName='" & MySqlHelper.EscapeString(If(str1DomainName, "")) & "' AND UserName='" & MySqlHelper.EscapeString(If(UserNameData.Text, "")) & "'")
            Else
                If System.IO.Directory.Exists(str39ServerSharePath & "\Data\Logins\" & UserNameData.Text) Then
                    TotalComputerCount = FileFolderInOut.CountFiles(str39ServerSharePath & "\Data\Logins\" & UserNameData.Text, "*.lgn", False) 'This is individual to the user.
                End If
            End If

            Dim EnforcementResults As MsgBoxResult = MsgBox("Are you sure you want to Remotely Hibernate all remote computers that you are currently logged into? (Not including this one)" & vbNewLine & vbNewLine & "You are currently logged into " & TotalComputerCount & " computer(s) including this one.", MsgBoxStyle.YesNo, "Are you sure?")
            If EnforcementResults = MsgBoxResult.Yes Then
                ' As in every AllExcept handler, the guard compares against 1 only, so a count
                ' left at 0 does not stop the request.
                If TotalComputerCount = 1 Then
                    MsgBox("There are no other computers logged in.", MsgBoxStyle.Information, "No other computers are Logged In")
                Else
                    FileFolderInOut.CreateRemoteEnforcementByComputerName("Hibernate", "AllExcept")
                End If
            End If
        Catch ex As Exception
            FileFolderInOut.WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Hibernate with the All scope; as in the other All handlers, TotalComputerCount feeds only
    ''' the prompt text.
    ''' </summary>
    Private Sub AllOfMyComputersINCLUDINGThisOneToolStripMenuItem4NEW_Click(sender As Object, e As EventArgs) Handles AllOfMyComputersINCLUDINGThisOneToolStripMenuItem4NEW.Click 'RemoteHibernate
        Try
            Dim TotalComputerCount As Integer = 0
            If MySQL.CheckIfDB = True Then
                TotalComputerCount = MySQL.MySQLCountRowsInQuery("SELECT * FROM computerinfo WHERE DomainName='" & MySqlHelper.EscapeString(If(str1DomainName, "")) & "' AND UserName='" & MySqlHelper.EscapeString(If(UserNameData.Text, "")) & "'")
            Else
                If System.IO.Directory.Exists(str39ServerSharePath & "\Data\Logins\" & UserNameData.Text) Then
                    TotalComputerCount = FileFolderInOut.CountFiles(str39ServerSharePath & "\Data\Logins\" & UserNameData.Text, "*.lgn", False) 'This is individual to the user.
                End If
            End If

            Dim EnforcementResults As MsgBoxResult = MsgBox("Are you sure you want to Remotely Hibernate all remote computers that you are currently logged into? (INCLUDING this one)" & vbNewLine & vbNewLine & "You are currently logged into " & TotalComputerCount & " computer(s) including this one.", MsgBoxStyle.YesNo, "Are you sure?")
            If EnforcementResults = MsgBoxResult.Yes Then
                FileFolderInOut.CreateRemoteEnforcementByComputerName("Hibernate", "All")
            End If
        Catch ex As Exception
            FileFolderInOut.WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        Finally
        End Try
    End Sub
#End Region

#Region " Lock Section "
    ''' <summary>
    ''' Lock with the AllExcept scope; this file has no Lock handler with the All scope.
    ''' </summary>
    Private Sub AllOfMyComputersExceptThisOneToolStripMenuItemNEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllOfMyComputersExceptThisOneToolStripMenuItemNEW.Click 'RemoteLock
        Try
            Dim TotalComputerCount As Integer = 0
            If MySQL.CheckIfDB = True Then
                ' The database and file-share counts read separate sources and can differ for the
                ' same user; whichever source CheckIfDB selects decides both the prompt and the
                ' guard below.
                TotalComputerCount = MySQL.MySQLCountRowsInQuery("SELECT * FROM computerinfo WHERE DomainName='" & MySqlHelper.EscapeString(If(str1DomainName, "")) & "' AND UserName='" & MySqlHelper.EscapeString(If(UserNameData.Text, "")) & "'")
            Else
                If System.IO.Directory.Exists(str39ServerSharePath & "\Data\Logins\" & UserNameData.Text) Then
                    TotalComputerCount = FileFolderInOut.CountFiles(str39ServerSharePath & "\Data\Logins\" & UserNameData.Text, "*.lgn", False) 'This is individual to the user.
                End If
            End If
            Dim EnforcementResults As MsgBoxResult = MsgBox("Are you sure you want to Remotely Lock all remote computers that you are currently logged into? (Not Including this one)" & vbNewLine & vbNewLine & "You are currently logged into " & TotalComputerCount & " computer(s) including this one.", MsgBoxStyle.YesNo, "Are you sure?")
            If EnforcementResults = MsgBoxResult.Yes Then
                ' Exactly one login means only this computer, so no Lock request is created.
                If TotalComputerCount = 1 Then
                    MsgBox("There are no other computer logged in.", MsgBoxStyle.Information, "No other computers are Logged In")
                Else
                    FileFolderInOut.CreateRemoteEnforcementByComputerName("Lock", "AllExcept")
                End If
            End If
        Catch ex As Exception
            ' Uses the same error-log entry format as every Try-based handler in this file.
            FileFolderInOut.WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        Finally
        End Try
    End Sub
#End Region

#End Region

End Class
