''' <summary>
''' Checks that Help writes a page and its picture into a fixed folder under the temp path and hands
''' the page to the desktop opener. The test puts its own xdg-open script first on PATH and reads
''' back the argument it was given.
''' </summary>
Public Class HelpTests
    <Fact>
    Public Sub HelpWritesThePageBesideItsPictureAndOpensIt()
        ' A stand-in for the desktop's opener records what it is asked to open.
        Dim strBin As String = Path.Combine(Path.GetTempPath(), "editor-test-bin-" & Guid.NewGuid().ToString("N"))
        Dim strOpened As String = Path.Combine(strBin, "opened")
        Directory.CreateDirectory(strBin)
        ' The script writes its first argument into the "opened" file.
        File.WriteAllText(Path.Combine(strBin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > '" & strOpened & "'" & vbLf)
        Process.Start("chmod", "+x """ & Path.Combine(strBin, "xdg-open") & """").WaitForExit()
        ' The PATH change applies to the whole test process and is not undone.
        Environment.SetEnvironmentVariable("PATH", strBin & ":" & Environment.GetEnvironmentVariable("PATH"))

        Dim strFolder As String = Path.Combine(Path.GetTempPath(), "Jackal Level Editor")
        ' Clearing the folder first ensures that the files checked come from this run.
        If Directory.Exists(strFolder) Then Directory.Delete(strFolder, True)
        WithEditor(NewImage(), Sub(frm)
            frm.tsmHelp.PerformClick()
            Assert.Contains("src=""LE.jpg""", File.ReadAllText(Path.Combine(strFolder, "Help.htm")))
            Using bmp As New Bitmap(Path.Combine(strFolder, "LE.jpg"))
                Assert.True(bmp.Width > 0)
            End Using
            ' The opener runs in another process, so the test polls up to 50 × 100 ms, about 5
            ' seconds.
            For intWait As Integer = 1 To 50
                If File.Exists(strOpened) Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.Equal(Path.Combine(strFolder, "Help.htm"), File.ReadAllText(strOpened).Trim())
        End Sub)
    End Sub
End Class
