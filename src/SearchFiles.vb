' Walks a folder tree depth-first through the shared MainFrm.Dir1 and File1 list controls, passing
' each matching file's full path to MainFrm.CheckFileDate. Search recurses into each subfolder,
' then checks the current folder's files and moves Dir1 back to the parent so the caller's loop
' can continue.
Imports VB = Microsoft.VisualBasic

Module SearchFiles


    Public Sub Search(ByVal CurrDir As String)

        Dim DirName As String, i As Short, RootLen As Short, j As Short
        Dim extention As String

        If Not VB.Right(CurrDir, 1) = "\" Then
            MainFrm.Dir1.Path = CurrDir + "\"
        Else
            MainFrm.Dir1.Path = CurrDir
        End If

        ' The file pass below runs only for an empty entry, so the loop goes up to DirListCount
        ' inclusive.
        For i = 0 To MainFrm.Dir1.DirListCount
            If Not MainFrm.Dir1.DirList(i) = "" Then
                System.Windows.Forms.Application.DoEvents()
                Search(MainFrm.Dir1.DirList(i))
            Else
                If VB.Right(MainFrm.Dir1.Path, 1) = "\" Then
                    DirName = Left(MainFrm.Dir1.Path, Len(MainFrm.Dir1.Path) - 1)
                Else
                    DirName = MainFrm.Dir1.Path
                End If

                MainFrm.File1.Path = DirName
                If VB.Right(DirName, 1) = ":" Then
                    MainFrm.File1.Path = DirName & "\"
                End If

                If MainFrm.File1.Items.Count > 0 Then
                    ' The extension filter comes from the FlashBack/Profile registry setting; when
                    ' it is empty, every file is checked.
                    extention = Trim(GetSetting("FlashBack", "Profile", "Extentions", ""))
                    For j = 0 To MainFrm.File1.Items.Count - 1
                        If extention = vbNullString Then
                            MainFrm.CheckFileDate(DirName & "\" & MainFrm.File1.Items(j))
                        End If
                        If InStr(MainFrm.File1.Items(j), ".") > 0 Then
                            ' Takes the text from the last dot, lowercases it and adds a comma, so
                            ' "Photo.JPG" matches only if the list contains ".jpg,".
                            If InStr(extention, LCase(Mid(MainFrm.File1.Items(j), InStrRev(MainFrm.File1.Items(j), ".")
                                    )) & ",") > 0 Then
                                MainFrm.CheckFileDate(DirName & "\" & MainFrm.File1.Items(j))
                            End If
                        End If

                    Next j
                End If

                ' Steps Dir1 back up to the parent, because the recursive calls share it with the
                ' caller's loop. A folder named as "/media/usb" has no "\" to step back to.
                RootLen = Len(MainFrm.Dir1.Path)
                Do While Not Mid(MainFrm.Dir1.Path, RootLen, 1) Like "[\/]"
                    RootLen = RootLen - 1
                Loop
                MainFrm.Dir1.Path = VB.Mid(MainFrm.Dir1.Path, 1, RootLen)
            End If
        Next i

    End Sub

End Module
