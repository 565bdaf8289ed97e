Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms
Imports FlashBack

' The program's other jobs, through its forms as it joins them: first run, the settings window
' and the main window's buttons.
Public Class FormsTests

    ''' <summary>
    ''' Held as Object, so member reads and writes on it are late-bound.
    ''' </summary>
    Private Shared ReadOnly Forms As Object = Global.FlashBack.My.MyProject.Forms

    ' A fresh settings window. Its Disposed handler ends the program, so it is taken off the old
    ' window before that is disposed and off the new one; the Exit test keeps it.
    Private Shared Function NewConfig() As Config
        ' The handler is detached before the old window is disposed, otherwise disposing it would
        ' end the test process.
        TakeOffEnd(Forms.Config)
        ' In My.Forms, assigning Nothing disposes the default instance, and the next read creates
        ' a new one.
        Forms.Config = Nothing
        Return TakeOffEnd(Forms.Config)
    End Function

    ' Saves Folder and the extension list, then opens a fresh settings window, which loads them.
    Private Shared Function OpenConfig(ByVal Folder As String, ByVal Extentions As String) As Config
        BackupTests.SaveSettings(Folder, Extentions)
        Dim config As Config = NewConfig()
        config.Show()
        Return config
    End Function

    Private Shared Function TakeOffEnd(ByVal Window As Config) As Config
        ' The new delegate has the same target and method as the one the form registered, so it
        ' compares equal and RemoveHandler finds it; without a match nothing is removed.
        RemoveHandler Window.Disposed, [Delegate].CreateDelegate(GetType(EventHandler), Window, "Config_Disposed")
        Return Window
    End Function

    Private Shared Function NewMainFrm() As MainFrm
        Forms.MainFrm = Nothing
        Return Forms.MainFrm
    End Function

    ' Answers the next modal window that opens (message box, input box or folder dialog) with Reply.
    Private Shared Sub WhenDialogOpens(ByVal Reply As Action(Of Form))
        ' A Windows Forms timer ticks on the UI thread, and a modal window runs its own message
        ' loop, so the tick fires while the test's call is blocked. It checks every 50 ms.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each window As Form In Application.OpenForms
                                       If window.Modal Then
                                           ' The timer is disposed before replying, so it answers
                                           ' only one modal window.
                                           timer.Dispose()
                                           Reply(window)
                                           Return
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

    ' The text of a message box, which Mono draws itself and keeps in this field.
    Private Shared Function MessageText(ByVal Box As Form) As String
        ' The field name belongs to Mono's own message box, so this only works on Mono.
        Return Box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Box)
    End Function

    ' Raises a mouse event of a control as the user's pointer would.
    Private Shared Sub Raise(ByVal Target As Control, ByVal Handler As String)
        ' OnClick, OnMouseHover and OnMouseLeave are protected and each takes an EventArgs, so
        ' they are invoked by reflection with EventArgs.Empty.
        GetType(Control).GetMethod(Handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub WithNoFolderOrAMissingDriveItAsksForAFolderInsteadOfScanning()
        ' Each pair is a saved folder and the start of the message it should bring up: first an
        ' empty folder, then a folder on a drive Q: that this machine lacks.
        For Each saved As String() In {({"", "No backup folder detected!"}), ({"Q:\Backup", "Folder not found, please choose or create another."})}
            BackupTests.SaveSettings(saved(0), "")
            Dim config As Config = NewConfig()
            Dim main As MainFrm = NewMainFrm()
            Dim message As String = Nothing
            WhenDialogOpens(Sub(box)
                                message = MessageText(box)
                                box.Close()
                            End Sub)

            ' FBProcesses blocks while its message box is open, and the timer set above answers
            ' it.
            main.FBProcesses()

            Assert.StartsWith(saved(1), message)
            Assert.True(config.Visible)
            Assert.Equal("Waiting for backup folder selection", main.Label1.Text)
            Assert.Equal(0, main.CopyList.Items.Count)
        Next
    End Sub

    <Fact>
    Public Sub TheSettingsWindowShowsTheSavedFolderAndList()
        ' ".mp3" is kept on its own, though its Audio group is not ticked.
        Dim config As Config = OpenConfig("/backup", ".mp3,.gif,.img,.jpe,.jpeg,.jpg,.png,.tif,.tiff,.bmp,")
        Assert.Equal("/backup", config.TextBox1.Text)
        ' A non-empty list selects RadioButton2, and an empty one selects RadioButton1, as the
        ' second window shows.
        Assert.True(config.RadioButton2.Checked)
        Assert.Equal({False, False, True, False}, {config.CheckBox1.Checked, config.CheckBox2.Checked, config.CheckBox3.Checked, config.CheckBox4.Checked})
        Assert.Contains(".mp3", config.Copylist.Items.Cast(Of String))

        config = OpenConfig("/backup", "")
        Assert.True(config.RadioButton1.Checked)
    End Sub

    <Fact>
    Public Sub BrowsePutsTheChosenFolderInTheFolderBox()
        Dim config As Config = OpenConfig("/backup", "")
        ' On Linux, GetTempPath ends with "/", which the folder box does not keep.
        config.FolderBrowse.SelectedPath = Path.GetTempPath().TrimEnd("/"c)
        WhenDialogOpens(Sub(dialog) dialog.AcceptButton.PerformClick())

        config.Button2.PerformClick()

        Assert.Equal(Path.GetTempPath().TrimEnd("/"c), config.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub AllFilesDisablesTheListAndSelectedEnablesIt()
        Dim config As Config = OpenConfig("/backup", "")
        ' These are all the controls that edit the list; both radio buttons are clicked to check
        ' each state.
        Dim listControls As Control() = {config.CheckBox1, config.CheckBox2, config.CheckBox3, config.CheckBox4, config.Button3, config.Button4, config.Copylist}

        config.RadioButton2.PerformClick()
        Assert.All(listControls, Sub(control) Assert.True(control.Enabled))

        config.RadioButton1.PerformClick()
        Assert.All(listControls, Sub(control) Assert.False(control.Enabled))
    End Sub

    <Fact>
    Public Sub AGroupBoxAddsItsExtensionsOnceAndRemovesThemWhenCleared()
        Dim config As Config = OpenConfig("/backup", "")
        Dim list As IEnumerable(Of String) = config.Copylist.Items.Cast(Of String)

        config.CheckBox2.Checked = True
        Assert.Contains(".asx", list)
        config.CheckBox4.Checked = True
        Assert.Contains(".avi", list)
        ' CheckBox4 also brings ".asx", and it must not be added a second time.
        Assert.Single(list, ".asx")

        config.CheckBox4.Checked = False
        Assert.DoesNotContain(".mp3", list)
        ' ".asx" stays while CheckBox2 is still ticked, though CheckBox4's group included it.
        Assert.Contains(".asx", list)
    End Sub

    <Fact>
    Public Sub AddTakesOneDottedExtensionAndRemoveNeedsASelection()
        Dim config As Config = OpenConfig("/backup", "")
        config.RadioButton2.PerformClick()
        ' "mp3" without a dot is turned down and ".mp3" is accepted, leaving one item.
        For Each typed As String In {"mp3", ".mp3"}
            WhenDialogOpens(Sub(box)
                                ' Single fails unless the input box has exactly one text box.
                                box.Controls.OfType(Of TextBox)().Single().Text = typed
                                box.AcceptButton.PerformClick()
                            End Sub)
            config.Button3.PerformClick()
        Next
        Assert.Equal({".mp3"}, config.Copylist.Items.Cast(Of String))

        Dim message As String = Nothing
        WhenDialogOpens(Sub(box)
                            message = MessageText(box)
                            box.Close()
                        End Sub)
        config.Button4.PerformClick()
        Assert.Equal("No extention selected", message)

        config.Copylist.SelectedIndex = 0
        config.Button4.PerformClick()
        Assert.Empty(config.Copylist.Items)
    End Sub

    <Fact>
    Public Sub SaveStoresTheSettingsHidesTheWindowAndRunsTheBackup()
        ' This class has no temporary root, so the folder is made and deleted here.
        Dim backup As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Dim main As MainFrm = NewMainFrm()
        For Each selected As Boolean In {False, True}
            Dim config As Config = OpenConfig("", "")
            config.TextBox1.Text = backup
            config.Copylist.Items.Add(".dll")
            config.RadioButton2.Checked = selected

            config.Button1.PerformClick()
            ' The exit timer is turned off right after Save, so it cannot tick in a later round or
            ' later test.
            main.Exittimer.Enabled = False

            Assert.Equal(backup, GetSetting("FlashBack", "Profile", Functions.LName()))
            ' With the list chosen, the items are saved with a trailing comma; with all files
            ' chosen, an empty string is saved.
            Assert.Equal(If(selected, ".dll,", ""), GetSetting("FlashBack", "Profile", "Extentions"))
            Assert.False(config.Visible)
        Next
        Assert.NotEmpty(Directory.GetFiles(backup))
        Directory.Delete(backup, True)
    End Sub

    <Fact>
    Public Sub ExitEndsTheProgram()
        ' Runs this test assembly as a program, with "exit" sent to Main below; the path is quoted
        ' in case it holds spaces.
        Dim start As New ProcessStartInfo("mono", """" & GetType(FormsTests).Assembly.Location & """ exit") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using probe As Process = Process.Start(start)
            Assert.True(probe.WaitForExit(30000))
            ' Empty output means "still running" was never printed, so the program ended inside
            ' the Exit click.
            Assert.Equal("", probe.StandardOutput.ReadToEnd())
            Assert.Equal(0, probe.ExitCode)
        End Using
    End Sub

    ' Started as "FlashBack.Tests.exe exit" by ExitEndsTheProgram: clicks Exit in the settings
    ' window, then says so if the program is still running.
    Public Shared Sub Main(ByVal Args As String())
        ' Unlike NewConfig, Main leaves the Disposed handler attached, so the program's own ending
        ' runs.
        Dim config As Config = Forms.Config
        config.Show()
        config.Button8.PerformClick()
        Console.Write("still running")
    End Sub

    <Fact>
    Public Sub TheMainWindowsSettingsButtonAndWebsiteLabelAnswerThePointer()
        Dim main As MainFrm = NewMainFrm()
        Dim config As Config = NewConfig()

        Raise(main.CmdSettings, "OnClick")
        Assert.True(config.Visible)

        Dim before As Image = main.CmdSettings.Image
        Raise(main.CmdSettings, "OnMouseHover")
        Dim hovered As Image = main.CmdSettings.Image
        Raise(main.CmdSettings, "OnMouseLeave")
        ' The image is compared by reference: hovering swaps it, and leaving swaps it again.
        Assert.NotSame(before, hovered)
        Assert.NotSame(hovered, main.CmdSettings.Image)

        Raise(main.LblWebsite, "OnMouseHover")
        ' Hovering lightens the label to (192, 192, 255), and leaving brings it back to (128, 128,
        ' 255).
        Assert.Equal(Color.FromArgb(192, 192, 255), main.LblWebsite.ForeColor)
        Raise(main.LblWebsite, "OnMouseLeave")
        Assert.Equal(Color.FromArgb(128, 128, 255), main.LblWebsite.ForeColor)
    End Sub
End Class
