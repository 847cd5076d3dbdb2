' Stand-in for the ChilkatFTP COM component and for the GallaFen server that it reaches, neither of
' which can be had here. Nothing goes on the network: whatever Hostname is set to, the server is the
' folder that the environment variable GALLAFEN_SERVER names. The sign-in is a plain stand-in: an
' account is a folder named after the user in the server folder, holding a file "password" with
' the account's password. The server's side is done when a file arrives: "backupinfo.tmp" files the
' backup uploaded before it into a folder of its own, and "restorereq" is answered with
' "<user>.tmp", the list of the filed backups.
Namespace CHILKATFTPLib
    Public Class ChilkatFTP
        Private Const PASSWORDFILE As String = "password"

        Public Property Hostname As String
        Public Property Username As String
        Public Property Password As String

        Private sUserDir As String
        Private bConnected As Boolean
        Private sLastError As String = ""

        Public ReadOnly Property IsConnected As Boolean
            Get
                Return bConnected
            End Get
        End Property

        Public ReadOnly Property LastErrorText As String
            Get
                Return sLastError
            End Get
        End Property

        Public Function Connect() As Boolean
            bConnected = False
            Dim sServer As String = Environment.GetEnvironmentVariable("GALLAFEN_SERVER")
            If String.IsNullOrEmpty(sServer) OrElse Not Directory.Exists(sServer) Then
                sLastError = "The server can't be reached: GALLAFEN_SERVER names no folder."
            ElseIf String.IsNullOrEmpty(Username) OrElse Not File.Exists(Path.Combine(sServer, Username, PASSWORDFILE)) Then
                sLastError = "Login refused: there is no account " & Username & "."
            ElseIf File.ReadAllText(Path.Combine(sServer, Username, PASSWORDFILE)).Trim() <> Password Then
                sLastError = "Login refused: wrong password for " & Username & "."
            Else
                sUserDir = Path.Combine(sServer, Username)
                bConnected = True
                sLastError = ""
            End If
            Return bConnected
        End Function

        Public Sub Disconnect()
            bConnected = False
        End Sub

        Public Function PutFile(ByVal sLocalFile As String, ByVal sRemoteFile As String) As Boolean
            If Not funcTransfer(sLocalFile, sRemoteFile, True) Then Return False
            If sRemoteFile = "backupinfo.tmp" Then subFileBackup()
            If sRemoteFile = "restorereq" Then subAnswerRestoreRequest()
            Return True
        End Function

        Public Function GetFile(ByVal sRemoteFile As String, ByVal sLocalFile As String) As Boolean
            Return funcTransfer(sLocalFile, sRemoteFile, False)
        End Function

        Public Function DeleteRemoteFile(ByVal sRemoteFile As String) As Boolean
            If Not funcConnected() Then Return False
            Dim sRemotePath As String = Path.Combine(sUserDir, sRemoteFile)
            If Not File.Exists(sRemotePath) Then
                sLastError = "No such remote file: " & sRemoteFile
                Return False
            End If
            File.Delete(sRemotePath)
            Return True
        End Function

        Private Function funcConnected() As Boolean
            If Not bConnected Then sLastError = "Not connected."
            Return bConnected
        End Function

        ' Copies between this machine and the user's folder; a failure returns False and sets
        ' LastErrorText, as the callers check the files afterwards.
        Private Function funcTransfer(ByVal sLocalFile As String, ByVal sRemoteFile As String, ByVal bUpload As Boolean) As Boolean
            If Not funcConnected() Then Return False
            Dim sRemotePath As String = Path.Combine(sUserDir, sRemoteFile)
            Try
                If bUpload Then
                    Directory.CreateDirectory(Path.GetDirectoryName(sRemotePath))
                    File.Copy(sLocalFile, sRemotePath, True)
                Else
                    File.Copy(sRemotePath, sLocalFile, True)
                End If
            Catch ex As Exception
                sLastError = ex.Message
                Return False
            End Try
            Return True
        End Function

        ' Moves the files uploaded since the last backup, ending with backupinfo.tmp, into the
        ' next folder "backupNNNN".
        Private Sub subFileBackup()
            Dim sBackupDir As String = Path.Combine(sUserDir, "backup" & (funcBackupDirs().Length + 1).ToString("0000"))
            Directory.CreateDirectory(sBackupDir)
            For Each sFile As String In Directory.GetFiles(sUserDir)
                Dim sName As String = Path.GetFileName(sFile)
                If sName <> PASSWORDFILE And sName <> Username & ".tmp" Then File.Move(sFile, Path.Combine(sBackupDir, sName))
            Next
        End Sub

        Private Function funcBackupDirs() As String()
            Dim sDirs() As String = Directory.GetDirectories(sUserDir, "backup*")
            Array.Sort(sDirs, StringComparer.Ordinal)
            Return sDirs
        End Function

        ' A restore request holds the user and password; where they are the account's, "<user>.tmp"
        ' lists each filed backup, oldest first, in five lines: date, time, folder, tag and the
        ' number of its last block, read from its backupinfo.tmp.
        Private Sub subAnswerRestoreRequest()
            Dim sRequestFile As String = Path.Combine(sUserDir, "restorereq")
            Dim sRequest() As String = funcUnquotedLines(sRequestFile)
            File.Delete(sRequestFile)
            If sRequest.Length < 2 OrElse sRequest(0) <> Username OrElse sRequest(1) <> Password Then Exit Sub
            Dim sList As New Text.StringBuilder
            For Each sDir As String In funcBackupDirs()
                Dim sInfo() As String = funcUnquotedLines(Path.Combine(sDir, "backupinfo.tmp"))
                Dim sName As String = Path.GetFileName(sDir)
                sList.AppendLine(sInfo(4)).AppendLine(sInfo(3)).AppendLine(sName).AppendLine(sName).AppendLine(sInfo(2))
            Next
            File.WriteAllText(Path.Combine(sUserDir, Username & ".tmp"), sList.ToString())
        End Sub

        ' Lines as Visual Basic's WriteLine writes them, strings in quotes.
        Private Function funcUnquotedLines(ByVal sFile As String) As String()
            Dim sLines() As String = File.ReadAllLines(sFile)
            For i As Integer = 0 To sLines.Length - 1
                sLines(i) = sLines(i).Trim(""""c)
            Next
            Return sLines
        End Function
    End Class
End Namespace
