' Handles two tray-menu actions for the main form: locking every computer the current user is
' logged into, and restoring the form from the tray. The lock action counts the user's logins,
' from the computerinfo table when a database is available or else from .lgn files on the server
' share. It shows that count in a confirmation prompt before asking for the lock on all computers.
Imports System.IO
Imports MySql.Data.MySqlClient

Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form


    Private Sub AllOfMyComputersINCLUDINGThisOneToolStripMenuItem5NEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllOfMyComputersINCLUDINGThisOneToolStripMenuItem5NEW.Click
        Try
            Dim intComputersLoggedIntoCounter As Integer = 0
            If MySQL.CheckIfDB() = True Then
                ' Each matching row counts as one computer. A null domain name becomes an empty
                ' string, and both values are escaped before they enter the SQL text.
                intComputersLoggedIntoCounter = MySQL.MySQLCountRowsInQuery("SELECT * FROM computerinfo WHERE DomainName='" & MySqlHelper.EscapeString(If(str1DomainName, "")) & "' AND UserName='" & MySqlHelper.EscapeString(UserNameData.Text) & "'")
            Else
                ' Without a database, each .lgn file in the user's login folder counts as one
                ' computer. A missing folder leaves the count at 0.
                If (Directory.Exists(str39ServerSharePath & "\Data\Logins\" & UserNameData.Text)) Then
                    intComputersLoggedIntoCounter = FileFolderInOut.CountFiles(str39ServerSharePath & "\Data\Logins\" & UserNameData.Text, "*.lgn", False)
                End If
            End If

            If MsgBox("Are you sure you want to Remotely Lock all remote computers that you are currently logged into? (INCLUDING this one)" & vbNewLine & vbNewLine & "You are currently logged into " & intComputersLoggedIntoCounter & " computer(s) including this one.", MsgBoxStyle.YesNo, "Are you sure?") = MsgBoxResult.Yes Then
                ' A count of 0 means no computer is recorded, not even this one. Any other count
                ' sends the lock to all computers, this one included.
                If intComputersLoggedIntoCounter = 0 Then
                    MsgBox("There are no other computer logged in.", MsgBoxStyle.Information, "No other computers are Logged In")
                Else
                    ' "All" targets every logged-in computer, this one included, as the prompt
                    ' says.
                    FileFolderInOut.CreateRemoteEnforcementByComputerName("Lock", "All")
                End If
            End If
        Catch ex As Exception
            ' Errors are only written to the log, so the user sees no message.
            FileFolderInOut.WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        Finally

        End Try
    End Sub

    Private Sub OpenToolStripMenuItemNEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItemNEW.Click
        ' Clicks while the form is not minimized do nothing.
        If Me.WindowState = FormWindowState.Minimized Then
            Me.Show()
            Me.WindowState = FormWindowState.Normal
            Me.SysTrayIcon.Visible = False
            FileFolderInOut.FindComputerConnections()
        Else
        End If
    End Sub


End Class
