''' <summary>
''' Tests the palette boxes, F2 and helipad palettes, grid and gray lines, wheel scrolling, and the
''' unsaved-changes prompt. Colour dialogs are answered by clicking a named colour box and then OK.
''' Effects are checked in three places: box colours, palette arrays read by reflection, and the set
''' of colours present in the tile sheet. Save tests reopen the file and select level 3 again before
''' checking.
''' </summary>
Public Class PaletteTests

    ''' <summary>Answers formNESColor with colour pbytColor and OK.</summary>
    Private Function PickColor(ByVal pbytColor As Byte) As Action(Of Form)
        Return Sub(dlg)
                   ' Hex drops leading zeros, so padding gives names such as "pic05" for &H5 and
                   ' "pic21" for &H21.
                   Raise(dlg.Controls.Find("pic" & Hex(pbytColor).PadLeft(2, "0"c), True)(0), "OnClick", EventArgs.Empty)
                   CType(dlg, formNESColor).btnOK.PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' The set covers the sheet's first four tile rows, 256 × 128 pixels.
    ''' </summary>
    Private Function SheetColors(ByVal frm As formMain) As HashSet(Of Integer)
        Dim hsh As New HashSet(Of Integer)
        For intX As Integer = 0 To 255
            For intY As Integer = 0 To 127
                hsh.Add(Pixel(frm.picTile, intX, intY))
            Next
        Next
        Return hsh
    End Function

    Private Sub ClickButton(ByVal dlg As Form, ByVal pstrText As String)
        ' Ampersand mnemonics are removed, so "&Yes" matches "Yes".
        CType(Find(dlg, Function(ctl) TypeOf ctl Is Button AndAlso ctl.Text.Replace("&", "") = pstrText), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub PickingAColourSetsTheBoxTheEntryAndTheMap()
        WithEditor(NewImage(), Sub(frm)
            Dim intOld As Integer = frm.picBG03.BackColor.ToArgb()
            WhenDialog(PickColor(&H21))
            Raise(frm.picBG03, "OnClick", EventArgs.Empty)
            Assert.Equal(NEStoRGB(&H21).ToArgb(), frm.picBG03.BackColor.ToArgb())
            ' Box BG03 is palette entry 3 of level 1.
            Assert.Equal(&H21, GetField(Of PaletteStruct())(frm, "maPaletteData")(0).PaletteData(3))
            Assert.Contains(NEStoRGB(&H21).ToArgb(), SheetColors(frm))
            ' The test expects the replaced colour to disappear from the sheet entirely.
            Assert.DoesNotContain(intOld, SheetColors(frm))

            ' Closed without OK: nothing changes.
            Dim intSprite As Integer = frm.picSprite05.BackColor.ToArgb()
            ' The dialog is closed without pressing OK.
            WhenDialog(Sub(dlg) dlg.Close())
            Raise(frm.picSprite05, "OnClick", EventArgs.Empty)
            Assert.Equal(intSprite, frm.picSprite05.BackColor.ToArgb())
            ' Box Sprite05 is palette entry 16 + 5 = 21.
            Assert.Equal(intSprite, NEStoRGB(GetField(Of PaletteStruct())(frm, "maPaletteData")(0).PaletteData(21)).ToArgb())
        End Sub)
    End Sub

    <Fact>
    Public Sub F2BoxesShowOnlyOnLevelsWithF2Palettes()
        WithEditor(NewImage(), Sub(frm)
            Assert.False(frm.picF2BG00.Visible)
            Assert.True(frm.picF2Sprite00.Visible)
            ' Level 3 reverses the visibility seen on level 1: the F2 BG boxes show and the F2
            ' sprite boxes hide.
            frm.radLevel3.Checked = True
            Assert.True(frm.picF2BG00.Visible)
            Assert.False(frm.picF2Sprite00.Visible)
        End Sub)
    End Sub

    <Fact>
    Public Sub EditedColoursAndHelipadScreensAreReadBackAfterSaving()
        Dim strPath As String = NewImage()
        WithEditor(strPath, Sub(frm)
            frm.radLevel3.Checked = True
            WhenDialog(PickColor(&H30))
            Raise(frm.picF2BG02, "OnClick", EventArgs.Empty)
            WhenDialog(PickColor(&H16))
            Raise(frm.picHeli21, "OnClick", EventArgs.Empty)
            ' Both the start and end index land in helipad entry 2, which belongs to level 3.
            frm.cmbHelipadScreenStart.SelectedIndex = 4
            frm.cmbHelipadScreenEnd.SelectedIndex = 10
            Assert.Equal(4, GetField(Of HelipadStruct())(frm, "maHelipadPaletteData")(2).StartScreen)
            Assert.Equal(10, GetField(Of HelipadStruct())(frm, "maHelipadPaletteData")(2).EndScreen)
            frm.tsmFileSave.PerformClick()
        End Sub)

        WithEditor(strPath, Sub(frm)
            frm.radLevel3.Checked = True
            Assert.Equal(NEStoRGB(&H30).ToArgb(), frm.picF2BG02.BackColor.ToArgb())
            ' Box Heli21 is entry &H21 of the helipad palette.
            Assert.Equal(&H16, GetField(Of HelipadStruct())(frm, "maHelipadPaletteData")(2).PaletteData(&H21))
            Assert.Equal("   4", frm.cmbHelipadScreenStart.Text)
            ' The combo text is hex, right-aligned to 4 characters, so 10 shows as "   A".
            Assert.Equal("   A", frm.cmbHelipadScreenEnd.Text)
        End Sub)
    End Sub

    <Fact>
    Public Sub GridAndGrayLinesRedrawTheMap()
        Dim intGreen As Integer = Color.FromArgb(255, 0, 255, 0).ToArgb(), intGray As Integer = Color.FromArgb(255, 100, 100, 100).ToArgb()
        WithEditor(NewImage(), Sub(frm)
            frm.chkGridLines.Checked = True
            ' X 32 lies on a cell boundary, where the grid line is drawn.
            Assert.Equal(intGreen, Pixel(frm.picLevel, 32, frm.picLevel.Height - 100))
            frm.chkGridLines.Checked = False
            Assert.NotEqual(intGreen, Pixel(frm.picLevel, 32, frm.picLevel.Height - 100))

            frm.chkGrayLines.Checked = True
            ' The point at X 100 and Y 261 from the bottom is expected to be gray only while gray
            ' lines are on.
            Assert.Equal(intGray, Pixel(frm.picLevel, 100, frm.picLevel.Height - 256 - 5))
            frm.chkGrayLines.Checked = False
            Assert.NotEqual(intGray, Pixel(frm.picLevel, 100, frm.picLevel.Height - 256 - 5))
        End Sub)
    End Sub

    <Fact>
    Public Sub MouseWheelScrollsTheMapByOneScreen()
        WithEditor(NewImage(), Sub(frm)
            ' A delta of −120, one notch down, is expected to scroll one 256-pixel screen.
            ' AutoScrollPosition reports the offset as a negative number.
            Raise(frm, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 10, 10, -120))
            Assert.Equal(-256, frm.pnlLevel.AutoScrollPosition.Y)
            Raise(frm, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 10, 10, 120))
            Assert.Equal(0, frm.pnlLevel.AutoScrollPosition.Y)
        End Sub)
    End Sub

    <Fact>
    Public Sub ClosingWithUnsavedChangesAsksFirst()
        WithEditor(NewImage(), Sub(frm)
            Click(frm.picTile, 4, 4)
            ' Painting tile 0 creates an unsaved change.
            Click(frm.picLevel, 40, 40)
            ' Answering No is expected to keep the editor open and visible, and answering Yes lets
            ' it close.
            WhenDialog(Sub(dlg) ClickButton(dlg, "No"))
            frm.Close()
            Assert.False(frm.IsDisposed)
            Assert.True(frm.Visible)
            WhenDialog(Sub(dlg) ClickButton(dlg, "Yes"))
            frm.Close()
            Assert.False(frm.Visible)
        End Sub)
    End Sub
End Class
