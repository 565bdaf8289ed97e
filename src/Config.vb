' Lets the user pick a backup folder and choose between copying all files or only a list of
' extensions, and stores both with SaveSetting/GetSetting under "FlashBack", "Profile". On load, a
' stored extension string containing a comma selects custom mode, fills Copylist and ticks each
' group checkbox whose whole group string appears in it. Group checkboxes and the add and remove
' buttons edit Copylist through AddExten and RemoveExten, which split comma lists and keep entries
' unique. Saving joins the list back into a comma string, hides the form and calls
' MainFrm.FBProcesses. Disposing the form ends the program.
Option Strict Off
Friend Class Config
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Each group string is set in Config_Load and ends with a comma, so a group saved as one
    ''' contiguous run can be found again by substring search.
    ''' </summary>
    Dim OfficeType As String
    Dim MovieType As String
    Dim ImageType As String
    Dim AudioType As String
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The folder is stored under the value name returned by LName(), and Config_Load reads it
        ' back with the same key.
        SaveSetting("FlashBack", "Profile", LName(), TextBox1.Text)
        Dim CustomCopy As String = ""
        Dim i As Short
        ' In all-files mode CustomCopy stays empty, so the next load finds no comma and selects
        ' RadioButton1. With ".mp3" and ".wav" listed, the saved value is ".mp3,.wav,".
        If (RadioButton2.Checked = True) Then
            For i = 0 To Copylist.Items.Count - 1
                CustomCopy = CustomCopy & Copylist.Items(i) & ","
            Next
        End If
        SaveSetting("FlashBack", "Profile", "Extentions", CustomCopy)
        ' The form is hidden rather than disposed, because disposing it ends the application
        ' through Config_Disposed.
        Me.Hide()
        MainFrm.FBProcesses()
    End Sub

    ''' <summary>
    ''' Any disposal, including the one from Button8, stops the whole program with End.
    ''' </summary>
    Private Sub Config_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        End
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        FolderBrowse.Description = "Select a folder where you would like FlashBack to store your backed up files."
        ' Cancel leaves the folder box as it was.
        If FolderBrowse.ShowDialog() = DialogResult.OK Then
            TextBox1.Text = FolderBrowse.SelectedPath
        End If
    End Sub

    Private Sub ExtenClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged, RadioButton2.Click, RadioButton1.Click
        ' Click and CheckedChanged events are both routed here, and the branch depends only on the
        ' sender's name. Any sender other than RadioButton1 enables the custom-list controls.
        If (CType(sender, System.Windows.Forms.RadioButton).Name = "RadioButton1") Then
            CheckBox1.Enabled = False
            CheckBox2.Enabled = False
            CheckBox3.Enabled = False
            CheckBox4.Enabled = False
            Button3.Enabled = False
            Button4.Enabled = False
            Copylist.Enabled = False
        Else
            CheckBox1.Enabled = True
            CheckBox2.Enabled = True
            CheckBox3.Enabled = True
            CheckBox4.Enabled = True
            Button3.Enabled = True
            Button4.Enabled = True
            Copylist.Enabled = True
        End If

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Me.Dispose()
    End Sub

    Private Sub Config_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set Values
        TextBox1.Text = GetSetting("FlashBack", "Profile", LName, "")
        Dim CustomCopy As String = GetSetting("FlashBack", "Profile", "Extentions", "")
        OfficeType = ".doc,.docx,.dvi,.htm,.html,.css,.lit,.pdf,.ps,.rtf,.sxw,.tex,.txt,.xml,.pub,.ppt,.pptx,.xls,.xlsm,.wrd,.pps,.mpp,.docm,"
        MovieType = ".asf,.asx,.avi,.cdg,.dcr,.idx,.jve,.mkv,.mov,.mp2v,.mp4,.mpe,.mpeg,.mpg,.mpv2,.nsv,.ogm,.qt,.ram,.rm,.smi,.srt,.sub,.swf,.wmv,.flv,.3gp,"
        ImageType = ".gif,.img,.jpe,.jpeg,.jpg,.png,.tif,.tiff,.bmp,"
        AudioType = ".aif,.aifc,.aiff,.au,.fla,.flac,.kar,.lqt,.m4a,.med,.mid,.midi,.mp3,.mpa,.ogg,.ra,.rmi,.rmj,.shn,.snd,.wav,.wma,.asx,.m3u,.pls,"
        ' A saved list with any entry always ends in a comma, so a comma marks custom mode.
        If InStr(CustomCopy, ",") > 0 Then
            'Custom extentions to copy
            AddExten(CustomCopy)

            ' Setting Checked here raises CheckBox1_CheckedChanged whenever the value changes. Its
            ' AddExten calls then skip entries that are already listed.
            If InStr(CustomCopy, OfficeType) > 0 Then
                CheckBox1.Checked = True
            Else
                CheckBox1.Checked = False
            End If

            If InStr(CustomCopy, MovieType) > 0 Then
                CheckBox2.Checked = True
            Else
                CheckBox2.Checked = False
            End If

            If InStr(CustomCopy, ImageType) > 0 Then
                CheckBox3.Checked = True
            Else
                CheckBox3.Checked = False
            End If

            If InStr(CustomCopy, AudioType) > 0 Then
                CheckBox4.Checked = True
            Else
                CheckBox4.Checked = False
            End If

            RadioButton2.Checked = True
        Else
            'Copy all files, regardless of extention
            RadioButton1.Checked = True
        End If

        Me.TopMost = True
    End Sub
    ''' <summary>
    ''' Removal acts only on the checkbox that raised the event.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged, CheckBox2.CheckedChanged, CheckBox3.CheckedChanged, CheckBox4.CheckedChanged

        ' Only the group just cleared loses its extensions, and before the ticked groups add
        ' theirs, so custom entries and extensions shared with a ticked group stay.
        If sender Is CheckBox1 And CheckBox1.Checked = False Then
            RemoveExten(OfficeType)
        End If
        
        If sender Is CheckBox2 And CheckBox2.Checked = False Then
            RemoveExten(MovieType)
        End If
        
        If sender Is CheckBox3 And CheckBox3.Checked = False Then
            RemoveExten(ImageType)
        End If
        
        If sender Is CheckBox4 And CheckBox4.Checked = False Then
            RemoveExten(AudioType)
        End If

        If CheckBox1.Checked = True Then
            AddExten(OfficeType)
        End If
        
        If CheckBox2.Checked = True Then
            AddExten(MovieType)
        End If
        
        If CheckBox3.Checked = True Then
            AddExten(ImageType)
        End If
        
        If CheckBox4.Checked = True Then
            AddExten(AudioType)
        End If

    End Sub

    ''' <summary>
    ''' A duplicate or empty entry is never added, so every item in Copylist is unique.
    ''' </summary>
    Private Sub AddExten(ByVal NewExten As String)
      ' Adds a file extention or extentions to the listbox, if they arn't added already
        Dim ArrList As Object = Split(NewExten, ",")
        Dim a As Short

        ' Split on text without commas returns a one-element array, so a single extension from
        ' Button3 goes through the same loop.
        For a = 0 To UBound(ArrList)
            ' This check skips the empty piece after a trailing comma and stops overlapping groups
            ' from adding the same extension twice.
            If ArrList(a) <> "" And Copylist.Items.Contains(ArrList(a)) = False Then
                Copylist.Items.Add(ArrList(a))
            End If
        Next
    End Sub

    Private Sub RemoveExten(ByVal DelExten As String)
        ' Removes a file extention or extentions from the listbox, if they are present
        Dim ArrList As Object = Split(DelExten, ",")
        Dim a As Short

        For a = 0 To UBound(ArrList)
            If Copylist.Items.Contains(ArrList(a)) = True Then
                ' IndexOf returns the first match, and because AddExten keeps entries unique, that
                ' is the only match.
                Copylist.Items.RemoveAt(Copylist.Items.IndexOf(ArrList(a)))
            End If
        Next
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim NewExten As String
        NewExten = InputBox("Add the extention of the file you would like FlashBack to backup", "Add cutstom file extention")
        ' All dots are stripped and one is prefixed: "mp3" and ".mp3" become ".mp3", and "tar.gz"
        ' becomes ".targz". Empty input or Cancel adds nothing.
        NewExten = "." & NewExten.Replace(".", "")
        If NewExten <> "." Then AddExten(NewExten)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' SelectedIndex is -1 when nothing is selected, so RemoveAt would fail without this check.
        If Copylist.SelectedIndex >= 0 Then
            Copylist.Items.RemoveAt(Copylist.SelectedIndex)
        Else
            MsgBox("No extention selected", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged

    End Sub
End Class
