' Reads and decrypts one chosen line of a text file, removes every occurrence of a substring from
' a string, and counts the files in a folder that match a search pattern. The three functions
' share no state and do not call each other. ReadLine and Strip log any exception through
' WriteErrorLog.
Option Strict Off
Option Explicit On

Imports System.IO

Partial Module FileFolderInOut
    ''' <summary>
    ''' Returns the decrypted text of line intLineNumber, counted from 1. It returns an empty string
    ''' if the file has fewer lines or that line is empty, and Nothing after a logged error.
    ''' </summary>
    Public Function ReadLine(ByVal strPathAndFileName As String, ByVal intLineNumber As Integer) As String
        Dim objReader As Object
        Dim strRecord As String
        Dim strDecryptedRecord As String
        Dim lngLineCount As Integer

        Try
            strDecryptedRecord = ""

            objReader = New StreamReader(strPathAndFileName)

            strRecord = objReader.ReadLine

            Do Until (strRecord Is Nothing)
                ' The counter becomes 1 on the first line read, so intLineNumber 3 selects the
                ' third line. Reading continues to the end of the file after the match.
                lngLineCount = lngLineCount + 1

                If lngLineCount = intLineNumber Then
                    If Not String.IsNullOrEmpty(strRecord) Then
                        strDecryptedRecord = Crypto.Decrypt(strRecord, "ENCRYPTION_KEY_PLACEHOLDER")
                    End If
                End If
                strRecord = objReader.ReadLine
            Loop
            objReader.Close()

            ReadLine = strDecryptedRecord
            Exit Function

        Catch exc As Exception

            WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & _
                          exc.StackTrace & " - (" & Err.Description & ")")
        Finally
            ' Closes the reader when an exception skips the Close call above.
            If Not objReader Is Nothing Then objReader.Close()
        End Try
    End Function

    ''' <summary>
    ''' Rescans from the start after each removal, so a match formed by joining the pieces is also
    ''' removed. For example, "aabb" with "ab" becomes "ab" and then "".
    ''' </summary>
    Public Function Strip(ByVal psLine As String, ByVal psRemoveStr As String) As String
        Dim lngPos As Integer

        Try
            lngPos = InStr(psLine, psRemoveStr)

            Do Until lngPos = 0
                psLine = Left(psLine, lngPos - 1) & _
                         Mid(psLine, lngPos + Len(psRemoveStr))

                lngPos = InStr(psLine, psRemoveStr)
            Loop

            Strip = psLine
            Exit Function

        Catch exc As Exception

            WriteErrorLog("Error - Line(" & Err.Erl & ") - Err#(" & Err.Number & ") - " & _
                          exc.StackTrace & " - (" & Err.Description & ")")

        End Try
    End Function


    ''' <summary>
    ''' strExtension is used as a search pattern such as "*.txt". The result is 0 if the folder is
    ''' missing or any exception occurs.
    ''' </summary>
    Public Function CountFiles(ByVal strDir As String, _
                               ByVal strExtension As String, _
                               ByVal blnSubDirectories As Boolean) As Integer
        Dim strFileName As String
        Dim lngTotalFiles As Integer
        Dim strFileNames() As String

        Try
            lngTotalFiles = 0

            If Directory.Exists(strDir) = True Then
                If blnSubDirectories = True Then
                    ' AllDirectories also counts matches in nested subfolders.
                    strFileNames = Directory.GetFiles(strDir, strExtension, SearchOption.AllDirectories)
                    For Each strFileName In strFileNames
                        lngTotalFiles = lngTotalFiles + 1
                    Next
                Else
                    strFileNames = Directory.GetFiles(strDir, strExtension)
                    For Each strFileName In strFileNames
                        lngTotalFiles = lngTotalFiles + 1
                    Next
                End If
            End If

            CountFiles = lngTotalFiles
            Exit Function

        Catch ex As Exception
            Exit Function
        End Try

    End Function


End Module
