' Stand-in for the parts of the VB6 compatibility library (Microsoft.VisualBasic.Compatibility.VB6)
' that FlashBack calls: DirListBox, FileListBox, FixedLengthString and GetItemString.
Imports System.IO
Imports System.Windows.Forms

Namespace Global.Microsoft.VisualBasic.Compatibility.VB6

    ' A list of the subfolders of Path, each given as Path & "\" & its name.
    Public Class DirListBox
        Inherits ListBox

        Private folder As String = ""
        Private subfolders As String() = {}

        Public Property Path As String
            Get
                Return folder
            End Get
            Set(ByVal value As String)
                ' A drive root such as "E:\" keeps its backslash; any other path drops it.
                If value.EndsWith("\") AndAlso Not (value.Length = 3 AndAlso value(1) = ":"c) Then
                    value = value.Substring(0, value.Length - 1)
                End If
                folder = value
                subfolders = Directory.GetDirectories(value)
                For i As Integer = 0 To subfolders.Length - 1
                    subfolders(i) = folder.TrimEnd("\"c) & "\" & Global.System.IO.Path.GetFileName(subfolders(i))
                Next
            End Set
        End Property

        ' The full path of subfolder Index, or "" past the last one.
        Public ReadOnly Property DirList(ByVal Index As Integer) As String
            Get
                If Index >= 0 AndAlso Index < subfolders.Length Then Return subfolders(Index)
                Return ""
            End Get
        End Property

        Public ReadOnly Property DirListCount As Integer
            Get
                Return subfolders.Length
            End Get
        End Property
    End Class

    ' Lists the names of the files in Path that match Pattern; hidden and system files only when System is set.
    Public Class FileListBox
        Inherits ListBox

        Public Property Pattern As String = "*.*"
        Public Property System As Boolean

        Public WriteOnly Property Path As String
            Set(ByVal value As String)
                Items.Clear()
                For Each name As String In Directory.GetFiles(value, Pattern)
                    If System OrElse (File.GetAttributes(name) And (FileAttributes.Hidden Or FileAttributes.System)) = 0 Then
                        Items.Add(Global.System.IO.Path.GetFileName(name))
                    End If
                Next
            End Set
        End Property
    End Class

    ' A string that always holds MaxChars characters: padded with spaces, cut when longer.
    Public Class FixedLengthString
        Private ReadOnly length As Integer
        Private text As String

        Public Sub New(ByVal MaxChars As Integer)
            length = MaxChars
            text = New String(ChrW(0), MaxChars)
        End Sub

        Public Property Value As String
            Get
                Return text
            End Get
            Set(ByVal value As String)
                text = Left(value & Space(length), length)
            End Set
        End Property
    End Class

    Public Module Support
        ' The text of item Index of a list box.
        Public Function GetItemString(ByVal List As ListBox, ByVal Index As Integer) As String
            Return List.GetItemText(List.Items(Index))
        End Function
    End Module

End Namespace
