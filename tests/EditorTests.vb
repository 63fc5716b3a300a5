''' <summary>
''' Tests drive the level editor form through the harness, as a user would. Each test opens a fresh
''' sample image, clicks the tile sheet, map and object list, and compares picture-box pixels with
''' tiles read directly from the image bytes. MapTile and AssertCellShows share one layout: 32-pixel
''' cells, 8 tiles to a sheet row, and 16 map cells to a row counted up from the bottom. Save tests
''' reopen the written file in a second editor, so the read-back is checked as well as the in-memory
''' state.
''' </summary>
Public Class EditorTests

    ''' <summary>The image's tile at map index pintIndex (pages of 128 bytes read backwards).</summary>
    Private Function MapTile(ByVal pabytImage() As Byte, ByVal pintLevel As Integer, ByVal pintIndex As Integer) As Byte
        ' Each 128-index page lies 128 bytes below the previous one, while indices inside a page
        ' run forward. For example, index 300 is page 2, offset 44, so it reads header address −
        ' 256 + 44.
        Return pabytImage(gacintLevelLargeTileDataHeaderAddress(pintLevel) - (pintIndex \ 128) * 128 + pintIndex Mod 128)
    End Function

    ''' <summary>The map cell of pintIndex (16 a row, from the bottom) shows tile pintTile of the sheet.</summary>
    Private Sub AssertCellShows(ByVal frm As formMain, ByVal pintIndex As Integer, ByVal pintTile As Integer)
        ' Index 52 gives column 4 and row 3 from the bottom, so the cell's left edge is 128 and
        ' its top is Height − 128.
        Dim intLeft As Integer = (pintIndex Mod 16) * 32, intTop As Integer = frm.picLevel.Height - (pintIndex \ 16) * 32 - 32
        ' Every third pixel (0, 3 … 30) of the cell is compared with the same offset in the sheet
        ' tile at column pintTile Mod 8 and row pintTile \ 8.
        For intX As Integer = 0 To 31 Step 3
            For intY As Integer = 0 To 31 Step 3
                Assert.Equal(Pixel(frm.picTile, (pintTile Mod 8) * 32 + intX, (pintTile \ 8) * 32 + intY), Pixel(frm.picLevel, intLeft + intX, intTop + intY))
            Next
        Next
    End Sub

    <Fact>
    Public Sub OpeningShowsLevelOne()
        Dim abytImage() As Byte = SampleImage.Build()
        WithEditor(NewImage(), Sub(frm)
            Assert.True(frm.radLevel1.Checked)
            Assert.Equal(0, gintLevel)
            ' Every pixel of the first rows of the tile sheet (8 large tiles a row) is one of the
            ' level's 16 background colours.
            Dim lstColors As New List(Of Integer)
            For intIndex As Integer = 0 To 15
                ' The 16 colour bytes start 2 bytes past the level's palette address. Each one is
                ' turned into ARGB so it can be compared with bitmap pixels.
                lstColors.Add(NEStoRGB(abytImage(gacintLevelPaletteAddress(0) + 2 + intIndex)).ToArgb())
            Next
            For intX As Integer = 0 To 255
                For intY As Integer = 0 To 127
                    Assert.Contains(Pixel(frm.picTile, intX, intY), lstColors)
                Next
            Next
            ' Screen 0 of level 1 has no objects: rows 1-6 show the image's tiles.
            For intIndex As Integer = 16 To 111
                AssertCellShows(frm, intIndex, MapTile(abytImage, 0, intIndex))
            Next
            ' 2 objects on each of screens 1-11, all listed: cell 21 holds one, cell 22 none.
            Assert.Equal(22, gaObjects(0).LevelObjects.Length)
            ' Cell 21 is at column 5, row 2 of the 8-wide list. A non-zero ARGB value means
            ' something was drawn, and cell 22 stays fully transparent.
            Assert.NotEqual(0, Pixel(frm.picObject, 5 * 32 + 16, 2 * 32 + 16))
            Assert.Equal(0, Pixel(frm.picObject, 6 * 32 + 16, 2 * 32 + 16))
        End Sub)
    End Sub

    <Fact>
    Public Sub CancellingTheFirstOpenEndsTheProgram()
        ' The program runs in its own process, so that its exit can be observed.
        Dim prc As Process = Process.Start("mono", """" & GetType(formMain).Assembly.Location & """")
        Try
            ' Escape, typed into the program's open dialog, cancels it.
            Process.Start(New ProcessStartInfo("xdotool", "search --sync --onlyvisible --pid " & prc.Id & " --name ""^Open$"" windowfocus --sync key Escape") With {.UseShellExecute = False, .RedirectStandardOutput = True}).WaitForExit(30000)
            Assert.True(prc.WaitForExit(20000))
        Finally
            ' A process still running after a failure is killed.
            If Not prc.HasExited Then prc.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub LevelSixIsFourteenScreens()
        Dim abytImage() As Byte = SampleImage.Build()
        WithEditor(NewImage(), Sub(frm)
            frm.radLevel6.Checked = True
            Assert.Equal(5, gintLevel)
            ' 14 screens × 256 pixels = 3584.
            Assert.Equal(14 * 256, frm.picLevel.Height)
            ' 14 screens × 8 rows × 16 cells = 1792 cells, so indices 1776 to 1791 form the top
            ' row of the map.
            For intIndex As Integer = 1776 To 1791
                AssertCellShows(frm, intIndex, MapTile(abytImage, 5, intIndex))
            Next
        End Sub)
    End Sub

    <Fact>
    Public Sub PaintingATileChangesTheLevelAndRightClickPicksItBack()
        Dim abytImage() As Byte = SampleImage.Build()
        WithEditor(NewImage(), Sub(frm)
            ' Tile 13 is row 1, column 5 of the sheet; map index 52 is row 3, column 4.
            Click(frm.picTile, 5 * 32 + 4, 32 + 4)
            Assert.Equal("TILE,13", frm.picSelected.Tag)
            ' The point (138, Height − 106) gives column 4 and row 106 \ 32 = 3, which is index 3
            ' × 16 + 4 = 52.
            Click(frm.picLevel, 4 * 32 + 10, frm.picLevel.Height - 3 * 32 - 10)
            Assert.Equal(13, GetField(Of LevelStruct())(frm, "maLevelData")(0).LevelData(52))
            AssertCellShows(frm, 52, 13)

            ' Column 7, row 2 is index 39. The selection must match the image's own tile, so a
            ' right click picks a tile without painting it.
            Click(frm.picLevel, 7 * 32 + 10, frm.picLevel.Height - 2 * 32 - 10, MouseButtons.Right)
            Assert.Equal("TILE," & MapTile(abytImage, 0, 39), frm.picSelected.Tag)
        End Sub)
    End Sub

    <Fact>
    Public Sub SaveWritesTheTileAndSaveAsLeavesTheOldFile()
        ' "x.nes" becomes "x.copy.nes", in the same folder.
        Dim strPath As String = NewImage(), strNewPath As String = Path.ChangeExtension(strPath, ".copy.nes")
        WithEditor(strPath, Sub(frm)
            Click(frm.picTile, 5 * 32 + 4, 32 + 4)
            Click(frm.picLevel, 4 * 32 + 10, frm.picLevel.Height - 3 * 32 - 10)
            frm.tsmFileSave.PerformClick()
            Assert.Equal(13, MapTile(File.ReadAllBytes(strPath), 0, 52))

            Click(frm.picTile, 6 * 32 + 4, 4)
            Click(frm.picLevel, 4 * 32 + 10, frm.picLevel.Height - 3 * 32 - 10)
            ' The answer is armed before the click, because the modal Save As dialog blocks
            ' PerformClick until it closes.
            WhenDialog(FileName(strNewPath))
            frm.tsmFileSaveas.PerformClick()
            Assert.Equal(6, MapTile(File.ReadAllBytes(strNewPath), 0, 52))
            Assert.Equal(13, MapTile(File.ReadAllBytes(strPath), 0, 52))
            Assert.EndsWith(strNewPath, frm.Text)
        End Sub)

        ' The second editor reads the original file back from disk.
        WithEditor(strPath, Sub(frm)
            Assert.Equal(13, GetField(Of LevelStruct())(frm, "maLevelData")(0).LevelData(52))
            AssertCellShows(frm, 52, 13)
        End Sub)
    End Sub
End Class
