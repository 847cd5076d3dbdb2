' Helpers of the tests: a clean state for each test, a server account, folders to back up, and an
' Answerer that answers the program's message boxes and dialogs while it waits on them.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public MustInherit Class GallaFenTest
    Implements IDisposable

    Protected ReadOnly sWork As String = Path.Combine(Path.GetTempPath(), "gallafen-test-" & Guid.NewGuid().ToString("N"))
    Protected ReadOnly sServer As String = Path.Combine(sWork, "server")
    Protected ReadOnly answerer As New Answerer

    Protected Sub New()
        Directory.CreateDirectory(sServer)
        Environment.SetEnvironmentVariable("GALLAFEN_SERVER", sServer)
        ' Mono's registry forgets a key only when that key itself is deleted.
        For Each sKey As String In New String() {"Settings", "Scheduler"}
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\\GallaFen\\GallaFenApp\\" & sKey, False)
        Next
        For Each sFile As String In New String() {"directory.dat", "backuplog.txt"}
            subSafeDelete(DataDir & sFile)
        Next
        username = "" : password = "" : encryptionPassword = ""
        boolInBackup = False : boolCancelBackup = False : osexit = False
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        answerer.Dispose()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        Directory.Delete(sWork, True)
    End Sub

    Protected Sub MakeAccount(ByVal sUser As String, ByVal sPass As String)
        Directory.CreateDirectory(Path.Combine(sServer, sUser))
        File.WriteAllText(Path.Combine(sServer, sUser, "password"), sPass)
    End Sub

    ' Makes sWork/name with the given files (paths relative to it, "/" between folders), each
    ' holding its own name; returns the folder.
    Protected Function MakeFolder(ByVal sName As String, ByVal ParamArray sFiles() As String) As String
        Dim sFolder As String = Path.Combine(sWork, sName)
        For Each sFile As String In sFiles
            Dim sPath As String = Path.Combine(sFolder, sFile)
            Directory.CreateDirectory(Path.GetDirectoryName(sPath))
            File.WriteAllText(sPath, "contents of " & sFile)
        Next
        Return sFolder
    End Function

    ' A folder as the settings window's folder tree names it: "/.\tmp\x\".
    Protected Shared Function TreePath(ByVal sFolder As String) As String
        Return "/." & sFolder.Replace("/", "\") & "\"
    End Function

    ' Saves the settings as a user does in the settings window, and closes it with OK.
    Protected Sub SaveSettings(ByVal sFolders() As String, ByVal sUser As String, ByVal sPass As String, ByVal sEncryption As String)
        Dim w As New settingsWindow
        w.Show()
        w.radioSomeData.Checked = True
        boolBackupDirsChanged = True
        For Each sFolder As String In sFolders
            w.listSelected.Items.Add(TreePath(sFolder))
        Next
        w.textUser.Text = sUser
        w.textPass.Text = sPass
        encryptionPassword = sEncryption
        w.Button6.PerformClick()
    End Sub

    ' Starts the program's main window, as the program's start does.
    Protected Function StartMainForm() As mainForm
        Dim f As New mainForm
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Protected Function BackupDirs(ByVal sUser As String) As String()
        Return Directory.GetDirectories(Path.Combine(sServer, sUser), "backup*").OrderBy(Function(s) s).ToArray()
    End Function

    ' Runs the recovery wizard from the main window's Recover Files up to the list of files of
    ' backup number iBackup; returns the wizard, still open.
    Protected Function RecoverToFileList(ByVal sUser As String, ByVal sPass As String, ByVal iBackup As Integer) As recoverWindow
        Dim w As New recoverWindow
        w.Show()
        w.textUser.Text = sUser
        w.textPass.Text = sPass
        w.Button2.PerformClick()
        w.Button3.PerformClick()
        w.ListBox1.SelectedIndex = iBackup
        w.Button5.PerformClick()
        w.Button11.PerformClick()
        w.Button7.PerformClick()
        Return w
    End Function
End Class

Public Class Answerer
    Implements IDisposable

    Private WithEvents timer As New Timer With {.Interval = 50}
    Private ReadOnly handled As New HashSet(Of Form)
    Public ReadOnly Messages As New List(Of String)
    ' Gives the existDialog's answer for the file that it names.
    Public ExistAnswer As Func(Of String, String)
    ' Called once for each other window that opens as a dialog; it may act on it.
    Public OnWindow As Action(Of Form)

    Public Sub New()
        timer.Start()
    End Sub

    Private Sub timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timer.Tick
        handled.RemoveWhere(Function(f) Not f.Visible)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible OrElse handled.Contains(f) Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                handled.Add(f)
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                f.Close()
            ElseIf TypeOf f Is existDialog Then
                Dim sAnswer As String = ExistAnswer(DirectCast(f, existDialog).Label2.Text)
                f.Controls.OfType(Of Button).First(Function(b) CStr(b.Tag) = sAnswer).PerformClick()
            ElseIf OnWindow IsNot Nothing AndAlso f.Modal Then
                handled.Add(f)
                ' Acted on after this tick, so that the dialogs that the action opens are answered too.
                f.BeginInvoke(OnWindow, f)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class
