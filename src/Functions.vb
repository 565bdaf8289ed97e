Module Functions

    Public Function LKey() As String

        Dim Lkeya As Object
        Dim i As Object
        Dim hdd As String

        Dim fso As Object

        fso = CreateObject("Scripting.FileSystemObject")

        ' If no fixed C: drive is found, the key stays "1".
        hdd = 1

        Lkeya = fso.Drives

        For Each i In Lkeya
            ' DriveType 2 is a fixed drive, so only a local fixed C: drive sets the key.
            If i.DriveType = 2 And i.DriveLetter = "C" Then
                ' The serial number comes back as a signed 32-bit value, so a negative one gets
                ' 2^32 added to read it as unsigned; for example, -1 becomes 4294967295.
                If Math.Sign(i.SerialNumber) < 0 Then
                    hdd = i.SerialNumber + 4294967296D
                Else
                    hdd = i.SerialNumber
                End If
                Exit For
            End If
        Next i

        Return hdd

    End Function

    Public Declare Function GetUserName% Lib "advapi32.dll" Alias _
       "GetUserNameA" (ByVal lpBuffer$, ByRef nSize%)

    Function LName()
        Dim lpBuffer As New Compatibility.VB6.FixedLengthString(25)
        GetUserName(lpBuffer.Value, 25)
        ' The user name is cut at the first null character in the 25-character buffer.
        LName = Left(lpBuffer.Value, _
                  InStr(lpBuffer.Value, Chr(0)) - 1)
    End Function

    Public Function FileExists(ByRef Fname As String) As Boolean

        ' An empty name or a trailing backslash returns False without calling Dir.
        If Fname = "" Or Right(Fname, 1) = "\" Then
            FileExists = False
        Else
            FileExists = (Dir(Fname) <> "")
        End If
    End Function

    Private Declare Function GetLogicalDriveStrings Lib "kernel32" Alias _
        "GetLogicalDriveStringsA" (ByVal nBufferLength As Integer, _
        ByVal lpBuffer As String) As Integer

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Checks to see if a drive is available. Passed a drive letter, returns
    ' True if the drive exists, otherwise returns False.

    Public Function DriveExists(ByVal sDrive As String) As Boolean
        Dim sDrives As String
        Dim nLen As Integer

        ' Defaults the function to False.
        DriveExists = False

        ' Checks to make sure a drive was passed.
        nLen = Len(sDrive)
        If (nLen = 0) Then
            Exit Function
        End If

        ' Gets a list of drives on the system: room for all 26 roots such as "C:\" and the
        ' closing null.
        sDrives = Space$(105)
        GetLogicalDriveStrings(Len(sDrives), sDrives)

        ' Looks for the drive letter in the list.
        DriveExists = (InStr(1, sDrives, Left$(sDrive, 1), vbTextCompare) <> 0)
    End Function

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Checks to see if a folder exists. Passed a folder string, returns True if
    ' the folder exists else, returns False.

    Public Function FolderExists(ByVal strPath As String) As Boolean
        Dim strFile As String

        ' Defaults the function to False.
        FolderExists = False

        ' Gets rid of the tailing "\", if any.
        If (Right$(strPath, 1) = "\") Then
            strPath = Left$(strPath, Len(strPath) - 1)
        End If

        ' Checks if any files/folders comes up with Dir().
        strFile = Dir(strPath, vbDirectory)

        ' If the function returned something then return True.
        If (strFile <> "") Then
            FolderExists = True
        End If
    End Function

End Module
