Option Strict Off
Option Explicit On

Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Friend Class MainFrm
    Inherits System.Windows.Forms.Form

    'CurrState controls the status of the labels and icons
    Public Sub State(ByRef CurrState As Short)
        ' States build on each other: each later state reveals the next label and icon and ticks
        ' the previous icon.
        If CurrState = 1 Then Label1.Visible = True
        If CurrState = 2 Then
            Label2.Visible = True
            PBox2.Visible = True
            PBox1.Image = My.Resources.check2
        End If
        If CurrState = 3 Then
            Label3.Visible = True
            PBox3.Visible = True
            PBox2.Image = My.Resources.check2
        End If
    End Sub

    Dim LPath As String
    Dim FPath As String
    Dim BackedUp As Short
    Private Sub BackupFiles()
        'Disables searchtimer
        SearchTimer.Enabled = False
        ' The label shows only successful copies, so failed files never raise the count.
        BackedUp = 0
        'Loops through every file in the copylist listbox
        For f As Short = 0 To CopyList.Items.Count - 1 Step 1

            'Checks if directory exists, if not, it is created
            If Functions.FolderExists(GetLPath(VB6.GetItemString(CopyList, f))) = False Then
                CreateTree(GetLPath(VB6.GetItemString(CopyList, f)))
            End If

            'Error traps file copy, in case file is not copied, errors are ignored
            Dim ErrorTrap As Boolean = False

            ' A failed copy is skipped and the loop goes on with the next file.
            Try
                FileCopy(VB6.GetItemString(CopyList, f), GetLPath(VB6.GetItemString(CopyList, f), True))
            Catch
                ErrorTrap = True
            End Try

            'Adds 1 to backedup variable upon succesfuly file copy
            If ErrorTrap = False Then BackedUp = BackedUp + 1

            'Displays file count in label2
            Label2.Text = "Backed up file " & BackedUp & " of " & CopyList.Items.Count & "..."

            'Processes pending events so the labels are updated
            Application.DoEvents()

        Next

        If CopyList.Items.Count = 0 Then Label2.Text = "No files need to be backed up"

    End Sub
    ''' <summary>
    ''' Queues a file when it has no backup copy or is strictly newer than it. A backup that is
    ''' newer than the source is left alone.
    ''' </summary>
    Public Sub CheckFileDate(ByRef FilePath As String)
        'If filepath is the same as the application location, no need to search for it!
        If UCase(FilePath) = UCase(Application.ExecutablePath) Then Exit Sub
        'If the backed up copy doesn't exist, add to list to be copied
        If Functions.FileExists(GetLPath(FilePath, True)) = False Then
            CopyList.Items.Add(FilePath)
            Exit Sub
        End If
        'Gets the time the file was last modified
        Dim date1 As Date
        date1 = FileDateTime(FilePath)

        'If the file is newer than the backed up copy, add to list to be copied
        If date1 > FileDateTime(GetLPath(FilePath, True)) Then CopyList.Items.Add(FilePath)

    End Sub

    'IncludeFileName added as overload can be easily added for more features like backup incremental
    Private Function GetLPath(ByRef SPath As String, Optional ByRef IncludeFileName As Boolean = False)

        Dim TPath As String = SPath

        'If GetLpath is selected to not include the filename, this bit chops it off, full paths are traditionally passed to this function
        If IncludeFileName = False Then TPath = Mid(TPath, 1, InStrRev(TPath, "\"))
        'Removes the source folder path
        TPath = Mid(TPath, InStr(TPath, FPath) + Len(FPath))
        'Adds Lpath, returns complete backup path
        GetLPath = LPath & TPath

    End Function

    'Creates every missing folder along TreePath
    Public Sub CreateTree(ByRef TreePath As Object)
        ' TreePath must be non-empty and start with a drive. For "D:\Back\docs\" the pieces "D:",
        ' "Back" and "docs" give D:\Back\ and then D:\Back\docs\, each created only if missing.
        Dim TPath As String = TreePath
        'Checks if folder ends in a backslash, if so, removes it
        If TPath.Substring(TPath.Length - 1) = "\" Then TPath = Mid(TPath, 1, Len(TPath) - 1)
        'Breaks path into array
        Dim FileTrees As Object = Split(TPath, "\")
        'Starts with the first index which is a drive letter, e.g. c:\
        TPath = FileTrees(0)
        'Checks if directory has an "\" at the end, if not, adds it
        TPath = BSlashCheck(TPath)
        'Loops through every folder contained in TreePath after the driveletter, and if required, creates it.
        For f As Short = 1 To UBound(FileTrees)
            TPath = TPath & FileTrees(f)
            TPath = BSlashCheck(TPath)
            'If filetree does not exist, create it
            If Functions.FolderExists(TPath) = False Then MkDir(TPath)
        Next
    End Sub
    ''' <summary>
    ''' CheckPath must be non-empty, because Substring on an empty string throws.
    ''' </summary>
    Public Function BSlashCheck(ByVal CheckPath As String) As String
        If CheckPath.Substring(CheckPath.Length - 1) <> "\" Then
            Return CheckPath & "\"
        Else
            Return CheckPath
        End If
    End Function


    'FB Processes controls the flow of functions, lbl1 is always displayed and should be left alone for user info purposes
    'Time ranges from secs to mins to hours depending on system power and file amount. 
    'If the local path is not found, a msgbox appears asking for the path
    Public Sub FBProcesses()

        'If LPath does not exist do not backup files

        'Queries the backup path stored for this user, if it doesnt exist, it returns an empty string
        LPath = Trim(GetSetting("FlashBack", "Profile", Functions.LName(), ""))

        ' Any failure here, whether no saved folder or a missing drive, falls through to the
        ' settings window instead of scanning.
        If Functions.DriveExists(LPath) = True Then
            'Makes sure that last letter of Lpath is a backslash, if not adds one
            If LPath.Substring(LPath.Length - 1) <> "\" Then LPath = LPath & "\"
            'Enables ticking on scanning function, searches function searches for new files to backup
            SearchTimer.Enabled = True
            Label1.Text = "Scanning for new and modified files"
            'Retrieves the directory path that the executable has been ran from
            FPath = My.Application.Info.DirectoryPath
            'Updates state icon and displays lbl1
            State(1)
            'Searchs the folder recursively for new and modified files
            'The more sup-directories, the longer to search
            SearchFiles.Search(FPath)
            'Updates state icon and displays lbl2
            State(2)
            'Backs up the new or modified files
            BackupFiles()
            'Updates state icon and displays lbl3
            State(3)
            'Starts the exit timer
            ExitSeconds = 6
            Exittimer.Enabled = True

        Else
            Label1.Text = "Waiting for backup folder selection"
            ' An empty setting means this user never chose a folder. A non-empty one means the
            ' saved folder's drive is gone.
            If LPath = vbNullString Then
                MsgBox("No backup folder detected! If you're running FlashBack on a new computer for the first time, please choose or create a folder to store your backed up files." & vbNewLine & vbNewLine & "FlashBack will then remember this folder each time it is ran on this computer", MsgBoxStyle.Information)
            Else
                MsgBox("Folder not found, please choose or create another.", MsgBoxStyle.Information)
            End If
            'Load the config form
            Config.Show()
        End If
    End Sub


    'Form exit delay
    'Timer only counts down if config.visible is set to false, config.visible will be false if it has been loaded, but not shown, instead of only when it has been hidden
    Dim ExitSeconds As Short
    Private Sub Exittimer_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exittimer.Tick
        ' The countdown pauses while the settings window is open, so the user is not cut off
        ' mid-edit.
        If Config.Visible = False Then
            ExitSeconds = ExitSeconds - 1
            Label3.Text = "Finished - exiting in " & ExitSeconds & " seconds"
            ' End stops the process at once without running form closing events.
            If ExitSeconds < 1 Then End
        End If
    End Sub

    Private Sub SearchTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchTimer.Tick
        Dim dots As String = ""
        ' Tag starts as the string "1". With Option Strict Off it is converted to a number, then
        ' cycles 2, 3, 1, giving one to three dots.
        SearchTimer.Tag += 1
        If SearchTimer.Tag = 4 Then SearchTimer.Tag = 1

        For i As Single = 1 To SearchTimer.Tag
            dots = dots & "."
        Next
        Label1.Text = "Scanning for new and modified files" & dots
    End Sub

    Private Sub MainFrm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Runs on Shown rather than Load so the form is visible before the long scan and copy
        ' begin.
        FBProcesses()
    End Sub

    Private Sub CmdSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSettings.Click
        Config.Show()
    End Sub

    Private Sub CmdSettings_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSettings.MouseHover
        CmdSettings.Image = My.Resources.settings2
    End Sub

    Private Sub CmdSettings_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSettings.MouseLeave
        CmdSettings.Image = My.Resources.settings1
    End Sub

    Private Sub MainFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub LblWebsite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblWebsite.Click
        Process.Start("http://www.veltevio.co.uk/downloads/")
    End Sub

    Private Sub LblWebsite_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblWebsite.MouseHover
        LblWebsite.ForeColor = Color.FromArgb(192, 192, 255)
    End Sub

    Private Sub LblWebsite_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblWebsite.MouseLeave
        LblWebsite.ForeColor = Color.FromArgb(128, 128, 255)
    End Sub

End Class
