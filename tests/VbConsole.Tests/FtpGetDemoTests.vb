' Checks the FTP console demo's directory listing against the files on disk, then drives FtpServer
' directly to show that a missing directory and a rejected login set LastError.
Imports System.IO
Imports ASOCKETLib
Imports Xunit

Public Class FtpGetDemoTests

    <Fact>
    Public Sub ListsTheSamplesFolder()
        Dim output = Run("019_FtpGetDemo", "FtpGetDemo")
        Assert.Contains("Connect, result: 0 (Success)", output)
        Assert.Contains("ChangeDir, result: 0 (Success)", output)
        Dim folder = Path.Combine(Root, "tests", "ftp", "Samples", "ASocket")
        For Each name In {"readme.txt", "data.csv"}
            Dim file As New FileInfo(Path.Combine(folder, name))
            ' The expected date is whole seconds since 1970 from the file's UTC write time,
            ' floored; a write 1.9 seconds after the epoch gives 1.
            Dim seconds = CLng(Math.Floor((file.LastWriteTimeUtc - New Date(1970, 1, 1)).TotalSeconds))
            Assert.Contains("Name: " & name & vbLf & "   IsDirectory: False" & vbLf & "   Size (bytes): " & file.Length & vbLf &
                            "   Creation date (seconds): " & seconds & vbLf, output)
        Next
        Assert.Contains("Name: docs" & vbLf & "   IsDirectory: True", output)
        ' The listing ends when FindNextFile reports 1008.
        Assert.Contains("FindNextFile, result: 1008", output)
        Assert.Contains("Disconnect, result: 0 (Success)", output)
    End Sub

    <Fact>
    Public Sub MissingDirectoryStillDisconnects()
        Dim ftp As New FtpServer
        ftp.Connect("ftp.sample-host.example", "anonymous", "me@myself.dom")
        Assert.Equal(0, ftp.LastError)
        ftp.ChangeDir("/Samples/Missing")
        Assert.Equal(Errors.NotFound, ftp.LastError)
        Assert.StartsWith("550", ftp.LastResponse)
        ftp.Disconnect()
        Assert.Equal(0, ftp.LastError)
        ' The same object is reused after Disconnect; a bad login must report
        ' AuthenticationFailed.
        ftp.Connect("127.0.0.1", "nobody", "wrong")
        Assert.Equal(Errors.AuthenticationFailed, ftp.LastError)
    End Sub

End Class
