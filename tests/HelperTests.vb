''' <summary>
''' Round-trip tests for the Konami RLE compressor, plus checks on how the INI reader reports
''' malformed input. Each input is compressed, then decompressed, and must come back byte for byte.
''' ReadINI is run on files written just before and then judged by its HasError flag.
''' </summary>
Public Class HelperTests

    <Fact>
    Public Sub CompressedDataIsReadBackWhole()
        ' A run or a literal stretch at the end, fewer than three bytes left, a 200-byte literal.
        Dim lstInputs As New List(Of Byte()) From {New Byte() {1, 2}, New Byte() {5, 5, 5}, New Byte() {1, 2, 3, 4}, New Byte() {9, 9, 9, 9, 9, 1, 2, 3, 3, 3, 3, 4}}
        Dim abytLong(199) As Byte
        For intIndex As Integer = 0 To 199
            ' Neighbouring values differ by 7 mod 256, which is never 0, so the 200 bytes contain
            ' no run at all (0, 7 … 252, 3 …).
            abytLong(intIndex) = CByte(intIndex * 7 Mod 256)
        Next
        lstInputs.Add(abytLong)

        For Each abytInput As Byte() In lstInputs
            Dim lstCompressed As List(Of Byte) = Nothing
            ' A compressor that never ends fails here instead of hanging the run.
            Assert.True(Threading.Tasks.Task.Run(Sub() lstCompressed = CompressKonamiRLE(New List(Of Byte)(abytInput))).Wait(5000))
            Assert.Equal(abytInput, DecompressKonamiRLE(lstCompressed.ToArray()).ToArray())
        Next
    End Sub

    <Fact>
    Public Sub ReadINIReportsABadLineOrHeader()
        Dim strPath As String = Path.Combine(Path.GetTempPath(), "editor-test-" & Guid.NewGuid().ToString("N") & ".ini")
        File.WriteAllText(strPath, "[Level]" & vbCrLf & "Number=1" & vbCrLf)
        Assert.False(modFileDIR.ReadINI(strPath).HasError)
        ' The parsed section list is passed to GetINIData, which returns the value of Number under
        ' Level.
        Assert.Equal("1", modFileDIR.GetINIData(CType(modFileDIR.ReadINI(strPath).ReturnData, List(Of modFileDIR.clsINISection)), "Level", "Number").ReturnData)

        ' A line with no "=" makes the read fail, even though valid sections follow it.
        File.WriteAllText(strPath, "[Level]" & vbCrLf & "Number" & vbCrLf & "[Size]" & vbCrLf & "Width=1" & vbCrLf)
        Assert.True(modFileDIR.ReadINI(strPath).HasError)
        ' A section header missing its closing bracket is also reported as an error.
        File.WriteAllText(strPath, "[Level" & vbCrLf & "Number=1" & vbCrLf & "[Size]" & vbCrLf)
        Assert.True(modFileDIR.ReadINI(strPath).HasError)
    End Sub
End Class
