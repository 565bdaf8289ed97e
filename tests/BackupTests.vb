Imports System.Reflection
Imports FlashBack

' The backup job: started from the folder it backs up, FlashBack copies what is new or changed
' into the folder saved for this user, keeping the folder tree, and then ends by itself.
Public Class BackupTests
    Implements IDisposable

    ''' <summary>
    ''' Each xUnit test runs on a new instance of this class, so every test gets its own random
    ''' folder under the temp path, and Dispose deletes it afterwards.
    ''' </summary>
    Private ReadOnly TempRoot As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Private Function NewFolder(ByVal Name As String) As String
        ' CreateDirectory also makes TempRoot on first use and returns the full path of the new
        ' folder.
        Return Directory.CreateDirectory(Path.Combine(TempRoot, Name)).FullName
    End Function

    ' Saves the backup folder for the current user and the extension list, as the settings window does.
    Friend Shared Sub SaveSettings(ByVal Folder As String, ByVal Extentions As String)
        ' The folder is stored under the key that Functions.LName returns, so FlashBack looks it
        ' up with the same call and finds it.
        SaveSetting("FlashBack", "Profile", Functions.LName(), Folder)
        ' The value is comma-separated, with a trailing comma as in ".ini,.txt,"; an empty value
        ' lets every file through, as the extension test shows.
        SaveSetting("FlashBack", "Profile", "Extentions", Extentions)
        ' Mono writes its registry a few seconds later unless asked now; a started program reads the file.
        Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\FlashBack\Profile").Flush()
    End Sub

    ' The main window as FBProcesses leaves it: scanning Drive into Backup.
    Private Function MainFrmFor(ByVal Drive As String, ByVal Backup As String) As MainFrm
        ' The default instance from My.Forms is used, so CopyList here is the same list that
        ' SearchFiles.Search and CheckFileDate fill.
        Dim form As MainFrm = Global.FlashBack.My.MyProject.Forms.MainFrm
        Dim fields As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        GetType(MainFrm).GetField("FPath", fields).SetValue(form, Drive)
        ' The backup path gets a trailing backslash, so "/tmp/x/backup" becomes "/tmp/x/backup\".
        GetType(MainFrm).GetField("LPath", fields).SetValue(form, Backup & "\")
        ' The default instance outlives each test, and files queued by an earlier test would break
        ' the exact-list asserts.
        form.CopyList.Items.Clear()
        Return form
    End Function

    <Fact>
    Public Sub StartedFromADriveItCopiesItsFolderTreeAndEnds()
        Dim drive As String = NewFolder("drive")
        Dim backup As String = NewFolder("backup")
        ' Every file of the test output folder, FlashBack.exe among them, goes into the scanned
        ' folder, because the program is started from there.
        For Each file As String In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory)
            System.IO.File.Copy(file, Path.Combine(drive, Path.GetFileName(file)))
        Next
        Directory.CreateDirectory(Path.Combine(drive, "docs", "deep"))
        System.IO.File.WriteAllText(Path.Combine(drive, "docs", "a.txt"), "a")
        System.IO.File.WriteAllText(Path.Combine(drive, "docs", "deep", "b.dat"), "b")
        SaveSettings(backup, "")

        ' UseShellExecute must be False for EnvironmentVariables to take effect.
        Dim start As New ProcessStartInfo("mono", "FlashBack.exe") With {.WorkingDirectory = drive, .UseShellExecute = False}
        ' MONO_IOMAP=all makes Mono accept the backslash paths the program builds on this file
        ' system.
        start.EnvironmentVariables("MONO_IOMAP") = "all"
        Using program As Process = Process.Start(start)
            ' WaitForExit returns False if the program is still running after 60 seconds.
            Assert.True(program.WaitForExit(60000), "FlashBack did not end by itself")
        End Using

        Assert.Equal("a", System.IO.File.ReadAllText(Path.Combine(backup, "docs", "a.txt")))
        Assert.Equal("b", System.IO.File.ReadAllText(Path.Combine(backup, "docs", "deep", "b.dat")))
    End Sub

    <Fact>
    Public Sub TheSavedExtensionListChoosesTheFilesWhateverTheirCase()
        Dim drive As String = NewFolder("drive")
        ' The mixed case checks that ".txt" matches "Notes.TXT".
        For Each name As String In {"Notes.TXT", "game.ini", "photo.png"}
            System.IO.File.WriteAllText(Path.Combine(drive, name), name)
        Next
        Dim form As MainFrm = MainFrmFor(drive, NewFolder("backup"))

        SaveSetting("FlashBack", "Profile", "Extentions", ".ini,.txt,")
        SearchFiles.Search(drive)
        ' Ordinal order puts "Notes.TXT" before "game.ini", since "N" (78) sorts before "g" (103).
        Assert.Equal({drive & "\Notes.TXT", drive & "\game.ini"}, form.CopyList.Items.Cast(Of String).OrderBy(Function(s) s, StringComparer.Ordinal))

        form.CopyList.Items.Clear()
        SaveSetting("FlashBack", "Profile", "Extentions", "")
        SearchFiles.Search(drive)
        Assert.Equal(3, form.CopyList.Items.Count)
    End Sub

    <Fact>
    Public Sub AFileIsQueuedWhenItsCopyIsMissingOrOlder()
        Dim drive As String = NewFolder("drive")
        Dim backup As String = NewFolder("backup")
        For Each name As String In {"new.txt", "old.txt", "kept.txt"}
            System.IO.File.WriteAllText(Path.Combine(drive, name), name)
        Next
        ' The copy of old.txt is dated a day back and the copy of kept.txt a day ahead, and
        ' new.txt has no copy, so only kept.txt is skipped.
        System.IO.File.WriteAllText(Path.Combine(backup, "old.txt"), "")
        System.IO.File.SetLastWriteTime(Path.Combine(backup, "old.txt"), Now.AddDays(-1))
        System.IO.File.WriteAllText(Path.Combine(backup, "kept.txt"), "")
        System.IO.File.SetLastWriteTime(Path.Combine(backup, "kept.txt"), Now.AddDays(1))
        Dim form As MainFrm = MainFrmFor(drive, backup)

        For Each name As String In {"new.txt", "old.txt", "kept.txt"}
            form.CheckFileDate(drive & "\" & name)
        Next

        ' No sorting here: the items come in the order CheckFileDate was called.
        Assert.Equal({drive & "\new.txt", drive & "\old.txt"}, form.CopyList.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub CreateTreeMakesEachMissingFolderOfThePath()
        Dim backup As String = NewFolder("backup")

        ' Both "docs" and "deep" are missing, so the whole chain has to be made from a path with a
        ' trailing backslash.
        Global.FlashBack.My.MyProject.Forms.MainFrm.CreateTree(backup & "\docs\deep\")

        Assert.True(Directory.Exists(Path.Combine(backup, "docs", "deep")))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Deleted recursively, with everything the test wrote.
        Directory.Delete(TempRoot, True)
    End Sub

End Class
