Imports System.IO
Imports MySql.Data.MySqlClient

''' <summary>
''' The database side of the client, used when Database.ini sits beside the program.
''' </summary>
Module MySQL

    ''' <summary>
    ''' Only the file's presence picks database mode over share mode; its content is not read here,
    ''' so even an empty Database.ini selects the database.
    ''' </summary>
    Public Function CheckIfDB() As Boolean
        Return File.Exists(My.Application.Info.DirectoryPath & "\Database.ini")
    End Function

    ''' <summary>
    ''' Reads Database.ini once (1 database, 2 server, 3 user, 4 password, 5 port, 6 minimum pool
    ''' size, 7 connection timeout; an empty line keeps the default) and returns the connection
    ''' string.
    ''' </summary>
    Public Function LoadDBSettings() As String
        ' The flag lives on MainFrm, so the file is read on the first call only; later edits to
        ' Database.ini are not seen while the flag stays True.
        If MainFrm.dbSettingsHaveBeenSet = False Then
            Dim IniFile As String = My.Application.Info.DirectoryPath & "\Database.ini"
            MainFrm.varDatabaseName = FileFolderInOut.ReadLine(IniFile, 1)
            MainFrm.varNetworkAddress = FileFolderInOut.ReadLine(IniFile, 2)
            MainFrm.varUserName = FileFolderInOut.ReadLine(IniFile, 3)
            MainFrm.varPassword = FileFolderInOut.ReadLine(IniFile, 4)
            Dim Port As String = FileFolderInOut.ReadLine(IniFile, 5)
            Dim MinPoolSize As String = FileFolderInOut.ReadLine(IniFile, 6)
            Dim ConnectionTimeout As String = FileFolderInOut.ReadLine(IniFile, 7)
            If Port <> "" Then MainFrm.varPort = Port
            If MinPoolSize <> "" Then MainFrm.varMinPoolSize = MinPoolSize
            If ConnectionTimeout <> "" Then MainFrm.varConnectionTimeout = ConnectionTimeout
            MainFrm.dbSettingsHaveBeenSet = True
        End If

        Dim Settings As New MySqlConnectionStringBuilder
        Settings.Server = MainFrm.varNetworkAddress
        ' CUInt throws on text such as "abc" or "-1". Callers that wrap the connection in Try only
        ' log that failure.
        Settings.Port = CUInt(MainFrm.varPort)
        Settings.Database = MainFrm.varDatabaseName
        Settings.UserID = MainFrm.varUserName
        Settings.Password = MainFrm.varPassword
        Settings.ConnectionTimeout = CUInt(MainFrm.varConnectionTimeout)
        Settings.SslMode = MySqlSslMode.None
        Settings.Pooling = MainFrm.str75PoolConnection
        If MainFrm.str75PoolConnection = True Then Settings.MinimumPoolSize = CUInt(MainFrm.varMinPoolSize)
        Return Settings.ConnectionString
    End Function

    ''' <summary>
    ''' Counts by reading every row rather than using COUNT(*), so any SELECT works; three matching
    ''' rows give 3. Any failure, including a bad connection string, is logged and gives 0, so
    ''' callers cannot tell an error from an empty result.
    ''' </summary>
    Public Function MySQLCountRowsInQuery(ByVal Query As String) As Integer
        Dim Rows As Integer = 0
        Try
            Using Conn As New MySqlConnection(LoadDBSettings())
                Dim Cmd As New MySqlCommand(Query, Conn)
                Conn.Open()
                Using Reader As MySqlDataReader = Cmd.ExecuteReader()
                    While Reader.Read()
                        Rows += 1
                    End While
                End Using
            End Using
        Catch ex As Exception
            FileFolderInOut.WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
            Return 0
        End Try
        Return Rows
    End Function

    ''' <summary>
    ''' With no declared return type this returns Object: True after the statement runs, Nothing
    ''' after a logged failure.
    ''' </summary>
    Public Function MySQLupdateRecord(ByVal Query As String)
        Try
            Using Conn As New MySqlConnection(LoadDBSettings())
                Dim Cmd As New MySqlCommand(Query, Conn)
                Conn.Open()
                Cmd.ExecuteNonQuery()
            End Using
            Return True
        Catch ex As Exception
            FileFolderInOut.WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        End Try
        Return Nothing
    End Function

End Module
