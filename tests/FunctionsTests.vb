Imports FlashBack

Public Class FunctionsTests

    <Fact>
    Public Sub LKeyIsTheRootVolumesSerialNumberReadAsUnsigned()
        Dim start As New ProcessStartInfo("stat", "-f -c %i /") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Dim fileSystemId As String
        Using stat As Process = Process.Start(start)
            fileSystemId = stat.StandardOutput.ReadToEnd().Trim()
        End Using

        ' stat prints the two 32-bit words of the id with the low one first.
        Assert.Equal(CStr(Convert.ToUInt64(fileSystemId, 16) >> 32), Functions.LKey())
    End Sub

End Class
