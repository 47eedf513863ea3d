' Looks up Windows account and directory information for the current user or a named user through
' System.DirectoryServices. It uses WinNT paths for full names and group members, and LDAP paths
' for credential checks and group searches. GetUserName builds its path from GetDomainName and
' GetLoginName when no arguments are given, and the first/last name helpers split its result at
' the first space. GetUserGroups writes group names into MainFrm.GroupsBelongingToLst rather than
' returning them, so that list must exist first. Most outer failures are logged through
' FileFolderInOut.WriteErrorLog, and the function then returns Nothing.
Imports System.DirectoryServices
Module modActiveDirectory
    Public Function GetUserName(Optional ByVal strLoginName As String = "", Optional ByVal strDomainName As String = "") As String
        Try
            Dim objAD As New System.DirectoryServices.DirectoryEntry
            Dim strDomain As String
            Dim strName As String
            Dim strLogin As String
            Dim strADsPath As String
            strDomain = If(strDomainName = "", GetDomainName(), strDomainName)
            strLogin = If(strLoginName = "", GetLoginName(), strLoginName)
            strADsPath = "WinNT://" & strDomain & "/" & strLogin
            Try
                objAD = New System.DirectoryServices.DirectoryEntry(strADsPath)
                ' The ADSI "Get" call reads FullName. A failure here, such as an unknown account,
                ' yields "" instead of reaching the outer handler.
                strName = objAD.Invoke("Get", "FullName")
            Catch ex As Exception
                strName = ""
            Finally
                ' objAD is created before the inner Try, so it is never Nothing here and is
                ' released whether or not the lookup succeeded.
                objAD.Close()
                objAD.Dispose()
            End Try
            Return strName
        Catch ex As Exception
            FileFolderInOut.WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        End Try
    End Function
    Public Function GetUserFirstName(Optional ByVal strFullName As String = "") As String
        Try
            If strFullName.Trim = "" Then strFullName = GetUserName()
            If strFullName.IndexOf(" ") >= 0 Then
                ' Everything before the first space is the first name, so "Jane Q Doe" gives
                ' "Jane". A name without spaces is returned whole.
                Return strFullName.Substring(0, strFullName.IndexOf(" ")).Trim
            Else
                Return strFullName
            End If
        Catch ex As Exception
            FileFolderInOut.WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        End Try
    End Function
    Public Function GetUserLastName(Optional ByVal strFullName As String = "") As String
        Try
            If strFullName.Trim = "" Then strFullName = GetUserName()
            If strFullName.IndexOf(" ") >= 0 Then
                ' Everything after the first space is taken, so "Jane Q Doe" gives "Q Doe", not
                ' just "Doe".
                Return strFullName.Substring(strFullName.IndexOf(" ") + 1).Trim
            Else
                Return strFullName
            End If
        Catch ex As Exception
            FileFolderInOut.WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        End Try
    End Function
    Function GetLoginName() As String
        Return System.Environment.UserName
    End Function
    Function GetDomainName() As String
        Dim strDomain As String = System.Security.Principal.WindowsIdentity.GetCurrent().Name
        strDomain = Mid(strDomain, 1, InStr(strDomain, "\") - 1)
        Return strDomain
    End Function
    Function GetComputerName() As String
        Return System.Environment.MachineName
    End Function
    'Authenticate
    Public Function AuthenticateUser(ByVal strDomain As String, ByVal strLoginName As String, ByVal strPassword As String) As Boolean
        Dim blnRet As Boolean = False
        Dim entry As DirectoryEntry
        Dim objSearch As DirectorySearcher
        Dim results As SearchResult
        Try
            ' Binding with the supplied credentials and running one search makes the server check
            ' them. Any exception, including a rejected password, counts as failure, and the
            ' search result itself is not inspected.
            entry = New DirectoryEntry("LDAP://" & strDomain, strLoginName, strPassword)
            objSearch = New DirectorySearcher(entry)
            results = objSearch.FindOne()
            blnRet = True
        Catch ex As Exception
            blnRet = False
        Finally
            If Not objSearch Is Nothing Then objSearch.Dispose()
            If Not entry Is Nothing Then entry.Dispose()
        End Try
        Return blnRet
    End Function
    'GetUserGroups
    Public Function GetUserGroups(ByVal strDomain As String, ByVal strLoginName As String) As String
        Dim objSearch As New DirectorySearcher(New DirectoryEntry("LDAP://" & strDomain))
        Dim intFrom, intTo, intIndex As Integer
        Dim strBelongsTo As String
        Dim objResults As SearchResult
        ' Search LDAP for group membership
        objSearch.Filter = "saMAccountName=" & strLoginName
        objSearch.PropertiesToLoad.Add("memberOf")
        Try
            objResults = objSearch.FindOne()
            ' No matching account returns "" and adds no group to the list.
            If objResults Is Nothing Then Return ""
            For intIndex = 0 To objResults.Properties("memberOf").Count - 1
                strBelongsTo = objResults.Properties("memberOf").Item(intIndex)
                ' Each memberOf value is a distinguished name such as "CN=Sales,OU=Groups". With
                ' "=" at 2 and "," at 8, Substring(3, 5) gives "Sales", added as "sales".
                intFrom = strBelongsTo.IndexOf("=", 1)
                intTo = strBelongsTo.IndexOf(",", 1)
                If intFrom = -1 Then Return Nothing
                ' Names are appended to the form's list, so a second call adds them again unless
                ' the caller clears the list first.
                MainFrm.GroupsBelongingToLst.Items.Add(LCase(strBelongsTo.Substring(intFrom + 1, intTo - intFrom - 1)))
            Next
        Catch ex As Exception
            FileFolderInOut.WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        Finally
            ' SearchRoot is the entry created inline with the searcher, so it has to be disposed
            ' through this property.
            objSearch.SearchRoot.Dispose()
            objSearch.Dispose()
        End Try
        Return ""
    End Function
    'GetGroups...
    Public Function GetAllGroups(ByVal strDomain As String) As String()
        Dim objDirectoryEntry As DirectoryEntry = New DirectoryEntry("LDAP://" & strDomain)
        Dim objDirectorySearcher As DirectorySearcher = New DirectorySearcher(objDirectoryEntry, "(objectCategory=group)")
        Dim objResult As SearchResult
        ' FindAll runs before the Try, so a failure to reach the directory is not logged by this
        ' function's handler.
        Dim objSearchResultCollection As SearchResultCollection = objDirectorySearcher.FindAll()
        Dim objArrayList As ArrayList = New ArrayList()
        Try
            For Each objResult In objSearchResultCollection
                ' The first value of each group's name property is taken. After an error partway
                ' through, the names gathered so far are still returned, unsorted if Sort was not
                ' reached.
                objArrayList.Add(objResult.Properties("name")(0).ToString())
            Next
            objArrayList.Sort()
        Catch ex As Exception
            FileFolderInOut.WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & ex.StackTrace & " - (" & Err.Description & ")")
        Finally
            objSearchResultCollection.Dispose()
            objDirectorySearcher.Dispose()
            objDirectoryEntry.Dispose()
        End Try
        Return CType(objArrayList.ToArray(GetType(String)), String())
    End Function
    'GetGroupUsers
    Public Function GetGroupUsers(ByVal strDomain As String, ByVal strGroupName As String) As String
        Dim entry As New DirectoryEntry("WinNT://" & strDomain)
        Dim group As DirectoryEntry
        ' Find throws if no group of that name exists under the WinNT domain entry.
        group = entry.Children.Find(strGroupName, "group")
        Dim members As Object = group.Invoke("members", Nothing)
        For Each member As Object In CType(members, System.Collections.IEnumerable)
            Dim memberEntry As New DirectoryEntry(member)
        Next
        Return Nothing
    End Function
    Public Function GetIPAddress()
        ' The first address is whatever order name resolution returns, which can be IPv6 rather
        ' than IPv4.
        Dim arrIPAddresses As System.Net.IPAddress() = System.Net.Dns.GetHostAddresses(System.Net.Dns.GetHostName())
        If arrIPAddresses.Length > 0 Then
        End If
        Return arrIPAddresses(0).ToString()
    End Function
End Module
