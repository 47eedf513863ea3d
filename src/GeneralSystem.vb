Imports System.IO
Imports System.Management
Imports System.Security.Principal

''' <summary>
''' System facts recorded with each login, the time and timer helpers, and the enforcement that
''' acts on this computer.
''' </summary>
Module GeneralSystem

    Private RandomGenerator As New Random

    ''' <summary>
    ''' The 12-hour time as the settings hold the specific time, such as "5:07 PM" or "12:00 AM".
    ''' </summary>
    Public Function TimeAmPm(ByVal Hour As Integer, ByVal Minute As Integer) As String
        Return New DateTime(2000, 1, 1, Hour, Minute, 0).ToString("h:mm tt", Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' The ProgressBarScrollTmr interval in milliseconds that fills 100 steps over the given
    ''' seconds, never below 1.
    ''' </summary>
    Public Function ScrollBarStep(ByVal Seconds As Integer) As Integer
        Return Math.Max(1, Seconds * 10)
    End Function

    Public Function GenRandomNumber(ByVal Low As Integer, ByVal High As Integer) As Integer
        Return RandomGenerator.Next(Low, High + 1)
    End Function

    ''' <summary>
    ''' Removes the later rows whose user or group name (the second column) repeats an earlier
    ''' row's.
    ''' </summary>
    Public Sub RemoveDuplicatesFromListBox(ByVal List As ListView)
        For Index As Integer = List.Items.Count - 1 To 1 Step -1
            For Earlier As Integer = 0 To Index - 1
                If List.Items(Earlier).SubItems(1).Text = List.Items(Index).SubItems(1).Text Then
                    List.Items.RemoveAt(Index)
                    Exit For
                End If
            Next
        Next
    End Sub

    Public Function GetOSVersion() As String
        Return Environment.OSVersion.VersionString
    End Function

    Public Function GetFreeSpace(ByVal Drive As String) As Long
        Try
            Return New DriveInfo(Drive).AvailableFreeSpace
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Function GetTotalSpace(ByVal Drive As String) As Long
        Try
            Return New DriveInfo(Drive).TotalSize
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Function GetSerialNumber() As String
        Try
            For Each Bios As ManagementObject In New ManagementObjectSearcher("SELECT SerialNumber FROM Win32_BIOS").Get()
                Return Bios("SerialNumber").ToString
            Next
        Catch ex As Exception
        End Try
        Return ""
    End Function

    Public Function isAdministrator() As Boolean
        Try
            Return New WindowsPrincipal(WindowsIdentity.GetCurrent()).IsInRole(WindowsBuiltInRole.Administrator)
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function GetRam() As ULong
        Try
            Return My.Computer.Info.TotalPhysicalMemory
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Applies the enforcement configured for too many logins.
    ''' </summary>
    Public Sub StartupEnforcement()
        OtherEnforcement(MainFrm.str4LLEnforcement)
    End Sub

    ''' <summary>
    ''' Carries out an enforcement on this computer through Windows' own commands. Each is logged; a
    ''' text that is not known is only logged.
    ''' </summary>
    Public Sub OtherEnforcement(ByVal Enforcement As String)
        FileFolderInOut.WriteLog(Enforcement)
        Try
            Select Case Enforcement
                Case "Force LogOff"
                    Process.Start("shutdown.exe", "/l /f")
                Case "Force Reboot"
                    Process.Start("shutdown.exe", "/r /f /t 0")
                Case "Force PowerOff"
                    Process.Start("shutdown.exe", "/s /f /t 0")
                Case "Force Suspend"
                    Process.Start("rundll32.exe", "powrprof.dll,SetSuspendState 0,1,0")
                Case "Force Hibernate"
                    Process.Start("rundll32.exe", "powrprof.dll,SetSuspendState Hibernate")
                Case "Force Lock"
                    Process.Start("rundll32.exe", "user32.dll,LockWorkStation")
            End Select
        Catch ex As Exception
            FileFolderInOut.WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        End Try
    End Sub

End Module
