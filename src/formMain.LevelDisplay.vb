' Selects a level, redraws it, and edits its palettes for this editor form. Choosing a level sets
' gintLevel, sizes picLevel, gives picLevel and picObject new images, then draws tiles, objects,
' screen divider lines and an optional grid. Palette swatch clicks open a color dialog, store the
' chosen value in the current level's palette arrays, and redraw the level through the same path.
' Initialize must run first, because it fills maradLevel and allocates the six-level arrays that
' every other method indexes with gintLevel. Tile rows and object Y values count up from the
' bottom of picLevel.
Imports System.Math
Partial Public Class formMain
    Inherits System.Windows.Forms.Form

    Private Sub radLevel_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radLevel6.CheckedChanged, radLevel5.CheckedChanged, radLevel4.CheckedChanged, radLevel3.CheckedChanged, radLevel2.CheckedChanged, radLevel1.CheckedChanged
        Static sbolOldValue(5) As Boolean  ' used to determine if this event handles user or program clicks (prevents calling the code twice when programatically setting the radio buttons)
        Dim intIndex As Integer
        Dim bolDifference As Boolean
        Dim bolRadLevelValue(5) As Boolean

        ' Both the button losing its check and the one gaining it raise this event. After one call
        ' stores the new states, a later call that sees the same states finds no difference and
        ' does nothing.
        bolRadLevelValue = New Boolean() {radLevel1.Checked, radLevel2.Checked, radLevel3.Checked, radLevel4.Checked, radLevel5.Checked, radLevel6.Checked}
        For intIndex = 0 To UBound(bolRadLevelValue)
            If bolRadLevelValue(intIndex) <> sbolOldValue(intIndex) Then bolDifference = True : Exit For
        Next

        If bolDifference Then
            ' maradLevel is searched in index order, so the first checked button sets the level.
            ' If no button is checked, nothing is redrawn.
            For intIndex = 0 To 5
                If maradLevel(intIndex).Checked Then radLevel_Changed(intIndex) : Exit For
            Next
        End If

        ' The snapshot is saved even when nothing differed, so the next call always compares
        ' against the latest states.
        sbolOldValue = New Boolean() {radLevel1.Checked, radLevel2.Checked, radLevel3.Checked, radLevel4.Checked, radLevel5.Checked, radLevel6.Checked}
    End Sub

    ''' <summary>
    ''' Makes level pintLevel (0-5) current: sizes the map for its screens, gives the map and the
    ''' object list fresh images to draw on, clears the selection and draws the level.
    ''' </summary>
    Private Sub radLevel_Changed(ByVal pintLevel As Integer)
        ' gintLevel is set first because every method called below reads it to pick its level's
        ' arrays.
        gintLevel = pintLevel
        ' The sixth level (index 5) is 14 screens of 256 pixels, or 3584 pixels. The others are 12
        ' screens, or 3072 pixels, which matches the height set in Initialize.
        picLevel.Height = IIf(gintLevel = 5, 14, 12) * 256
        ' The new bitmaps take the sizes set just above, so nothing drawn for the previous level
        ' remains. The Graphics objects below have to be rebuilt because they draw into these
        ' particular images.
        picLevel.Image = New Bitmap(picLevel.Width, picLevel.Height)
        picObject.Image = New Bitmap(picObject.Width, picObject.Height)
        mgfxLevel = Graphics.FromImage(picLevel.Image)
        mgfxObject = Graphics.FromImage(picObject.Image)

        ' An empty Tag and an empty rectangle mean no object is selected. LoadObjectsToLevel tests
        ' the rectangle against an empty one before drawing a red outline.
        picSelected.Image = Nothing
        picSelected.Tag = ""
        mrectLastObjectSelected = New Rectangle

        ' LoadLevel cuts its tiles from picTile.Image, then LoadObjectsToLevel draws objects over
        ' those tiles, so this order keeps objects on top.
        BuildLevelLargeTiles()
        LoadLevel()
        LoadObjectsToLevel()
        UpdatePalette()
    End Sub

    ''' <summary>
    ''' Each swatch handler passes the clicked control and a type string to picPalette. The last two
    ''' characters of the control's name give the palette slot.
    ''' </summary>
    Private Sub picBG_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBG04.Click, picBG03.Click, picBG09.Click, picBG08.Click, picBG07.Click, picBG06.Click, picBG05.Click, picBG0F.Click, picBG0E.Click, picBG0D.Click, picBG0C.Click, picBG0B.Click, picBG0A.Click, picBG02.Click, picBG01.Click, picBG00.Click
        picPalette(sender, "BG")
    End Sub

    Private Sub picSprite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picSprite04.Click, picSprite03.Click, picSprite09.Click, picSprite08.Click, picSprite07.Click, picSprite06.Click, picSprite05.Click, picSprite0F.Click, picSprite0E.Click, picSprite0D.Click, picSprite0C.Click, picSprite0B.Click, picSprite0A.Click, picSprite02.Click, picSprite01.Click, picSprite00.Click
        picPalette(sender, "Sprite")
    End Sub

    Private Sub picHeli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picHeli07.Click, picHeli08.Click, picHeli09.Click, picHeli06.Click, picHeli05.Click, picHeli04.Click, picHeli03.Click, picHeli02.Click, picHeli1F.Click, picHeli1E.Click, picHeli1D.Click, picHeli1C.Click, picHeli1B.Click, picHeli1A.Click, picHeli01.Click, picHeli19.Click, picHeli18.Click, picHeli17.Click, picHeli16.Click, picHeli15.Click, picHeli14.Click, picHeli13.Click, picHeli12.Click, picHeli11.Click, picHeli10.Click, picHeli0F.Click, picHeli0E.Click, picHeli0D.Click, picHeli0C.Click, picHeli0B.Click, picHeli0A.Click, picHeli20.Click, picHeli27.Click, picHeli26.Click, picHeli25.Click, picHeli24.Click, picHeli23.Click, picHeli22.Click, picHeli21.Click, picHeli2F.Click, picHeli2E.Click, picHeli2D.Click, picHeli2C.Click, picHeli2B.Click, picHeli2A.Click, picHeli29.Click, picHeli28.Click, picHeli00.Click
        picPalette(sender, "Heli")
    End Sub

    Private Sub picF2BG_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picF2BG00.Click, picF2BG01.Click, picF2BG02.Click, picF2BG03.Click, picF2BG04.Click, picF2BG05.Click, picF2BG06.Click, picF2BG07.Click, picF2BG08.Click, picF2BG09.Click, picF2BG0A.Click, picF2BG0B.Click, picF2BG0C.Click, picF2BG0D.Click, picF2BG0F.Click, picF2BG0E.Click
        picPalette(sender, "F2BG")
    End Sub

    Private Sub picF2Sprite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picF2Sprite01.Click, picF2Sprite02.Click, picF2Sprite03.Click, picF2Sprite04.Click, picF2Sprite05.Click, picF2Sprite06.Click, picF2Sprite07.Click, picF2Sprite08.Click, picF2Sprite09.Click, picF2Sprite0A.Click, picF2Sprite0B.Click, picF2Sprite0C.Click, picF2Sprite0D.Click, picF2Sprite0E.Click, picF2Sprite0F.Click, picF2Sprite00.Click
        picPalette(sender, "F2Sprite")
    End Sub

    Private Sub picPalette(ByVal pctl As PictureBox, ByVal pstrType As String)
        ' For example, picBG0C gives "0C", read as &H0C, which is 12. picHeli2F gives 47, the last
        ' slot of the 48-entry helipad palette.
        Dim intIndex As Integer = CInt("&H" & Strings.Right(pctl.Name, 2))
        Dim frm As formNESColor

        frm = New formNESColor
        ' The dialog receives the horizontal middle of this form as FormLeft before it is shown
        ' modally.
        frm.FormLeft = Me.Left + (Me.Width / 2)
        frm.ShowDialog()
        frm.Dispose()

        ' mbolNotSaved is set before the value is checked, so it is set whenever the dialog
        ' closes.
        mbolNotSaved = True

        ' Only values below 64 are stored and shown. Any other value leaves the swatch and the
        ' palettes unchanged.
        If frm.bytNESColor < 64 Then
            pctl.BackColor = NEStoRGB(frm.bytNESColor)
            If pstrType = "BG" Then maPaletteData(gintLevel).PaletteData(intIndex) = frm.bytNESColor
            ' Sprite swatches fill the upper half of the 32-entry palette. For example,
            ' picSprite03 writes index 19.
            If pstrType = "Sprite" Then maPaletteData(gintLevel).PaletteData(intIndex + 16) = frm.bytNESColor
            If pstrType = "Heli" Then maHelipadPaletteData(gintLevel).PaletteData(intIndex) = frm.bytNESColor
            If pstrType = "F2BG" Then maF2PaletteData(gintLevel).BGPaletteData(intIndex) = frm.bytNESColor
            If pstrType = "F2Sprite" Then maF2PaletteData(gintLevel).SpritePaletteData(intIndex) = frm.bytNESColor
            ' The whole level is rebuilt, so the new color shows at once. This also clears the
            ' current object selection.
            radLevel_Changed(gintLevel)
        End If
    End Sub

    Private Sub cmbHelipadScreenStart_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHelipadScreenStart.SelectedIndexChanged
        ' Items are hex digits padded with spaces, for example "   A". Trim plus the "&H" prefix
        ' turns that into 10.
        maHelipadPaletteData(gintLevel).StartScreen = CByte("&H" & Trim(cmbHelipadScreenStart.Text))
    End Sub

    Private Sub cmbHelipadScreenEnd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHelipadScreenEnd.SelectedIndexChanged
        maHelipadPaletteData(gintLevel).EndScreen = CByte("&H" & Trim(cmbHelipadScreenEnd.Text))
    End Sub

    ''' <summary>
    ''' Sets the object coordinate labels back to zero and hides both indicator labels. LoadLevel
    ''' calls it after each full redraw.
    ''' </summary>
    Private Sub ResetObjectDisplayXY()
        lblObjectX.Text = "0"
        lblObjectY.Text = "0"
        lblOddY.Visible = False
        lblSpawnsAtBottom.Visible = False
    End Sub

    Private Sub Initialize()
        Me.Text = "Jackal Level Editor   v:" & Application.ProductVersion
        Me.Width = 1440 - 5
        Me.Height = 900
        ' Centers the form on the primary screen. The division yields a Double, which is converted
        ' back to Integer on assignment.
        Me.Top = ((Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2)
        Me.Left = ((Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2)

        tlpMain.ColumnStyles(0).Width = 540
        tlpMain.ColumnStyles(2).Width = 710

        ' 512 pixels is 16 tiles of 32 pixels, the row length LoadLevel draws.
        picLevel.Width = 512
        picLevel.Height = 3072 ' 12 screens

        picTile.Width = 256
        picTile.Height = 603

        picObject.Width = 256
        picObject.Height = 603

        picSelected.Width = 64
        picSelected.Height = 64

        ReDim maradLevel(5) ' an array for the level radiobuttons (makes it easier to select levels programatically)
        maradLevel(0) = radLevel1
        maradLevel(1) = radLevel2
        maradLevel(2) = radLevel3
        maradLevel(3) = radLevel4
        maradLevel(4) = radLevel5
        maradLevel(5) = radLevel6

        ' Six entries, one for each level, indexed by gintLevel.
        ReDim gaObjects(5)
        ReDim gaObjects(0).ConversionTable(255) ' 256 (0 - 255) values
        ReDim gaObjects(1).ConversionTable(255) ' 256 (0 - 255) values
        ReDim gaObjects(2).ConversionTable(255) ' 256 (0 - 255) values
        ReDim gaObjects(3).ConversionTable(255) ' 256 (0 - 255) values
        ReDim gaObjects(4).ConversionTable(255) ' 256 (0 - 255) values
        ReDim gaObjects(5).ConversionTable(255) ' 256 (0 - 255) values

        ' Offset runs parallel to ConversionTable. LoadObjectsToLevel indexes both with the same
        ' conversion index to shift each object's drawing position.
        ReDim gaObjects(0).Offset(255)
        ReDim gaObjects(1).Offset(255)
        ReDim gaObjects(2).Offset(255)
        ReDim gaObjects(3).Offset(255)
        ReDim gaObjects(4).Offset(255)
        ReDim gaObjects(5).Offset(255)
        ' This must follow the ReDims above, because it writes into all 256 slots of every level's
        ' table.
        BuildObjectConversionTables()

        ReDim maLevelData(5)

        ' At 16 tiles of 32 pixels per row, 1536 bytes make 96 rows, or 3072 pixels (12 screens).
        ' The 1792 bytes of the last level make 112 rows, or 3584 pixels (14 screens), matching
        ' the heights set in radLevel_Changed.
        ReDim maLevelData(0).LevelData(1536 - 1) '6 * 256 ' 6 screens wide, 256 high
        ReDim maLevelData(1).LevelData(1536 - 1) '6 * 256 ' 6 screens wide, 256 high
        ReDim maLevelData(2).LevelData(1536 - 1) '6 * 256 ' 6 screens wide, 256 high
        ReDim maLevelData(3).LevelData(1536 - 1) '6 * 256 ' 6 screens wide, 256 high
        ReDim maLevelData(4).LevelData(1536 - 1) '6 * 256 ' 6 screens wide, 256 high
        ReDim maLevelData(5).LevelData(1792 - 1) '7 * 256 ' 7 screens wide, 256 high
        ReDim maintScreenHeaderAddressData(5, 13)
        ReDim maPatternTable(5)
        ' Each level gets 8192 bytes of pattern data.
        ReDim maPatternTable(0).PatternTableData(8192 - 1)
        ReDim maPatternTable(1).PatternTableData(8192 - 1)
        ReDim maPatternTable(2).PatternTableData(8192 - 1)
        ReDim maPatternTable(3).PatternTableData(8192 - 1)
        ReDim maPatternTable(4).PatternTableData(8192 - 1)
        ReDim maPatternTable(5).PatternTableData(8192 - 1)

        ReDim maF2PatternTable(5)
        ReDim maF2PatternTable(0).PatternTableData(8192 - 1)
        ReDim maF2PatternTable(1).PatternTableData(8192 - 1)
        ReDim maF2PatternTable(2).PatternTableData(8192 - 1)
        ReDim maF2PatternTable(3).PatternTableData(8192 - 1)
        ReDim maF2PatternTable(4).PatternTableData(8192 - 1)
        ReDim maF2PatternTable(5).PatternTableData(8192 - 1)

        ' One flag per level for each tile number 0 to 255. BuildF2TileArray fills it right after,
        ' so the allocation has to come first.
        ReDim mabolF2Tiles(5, 255)
        BuildF2TileArray()

        ReDim maPaletteData(5)
        ' Entries 0-15 are set by the BG swatches and entries 16-31 by the Sprite swatches, as
        ' picPalette shows.
        ReDim maPaletteData(0).PaletteData(32 - 1)
        ReDim maPaletteData(1).PaletteData(32 - 1)
        ReDim maPaletteData(2).PaletteData(32 - 1)
        ReDim maPaletteData(3).PaletteData(32 - 1)
        ReDim maPaletteData(4).PaletteData(32 - 1)
        ReDim maPaletteData(5).PaletteData(32 - 1)

        ReDim maHelipadPaletteData(5)
        ' 48 entries, one for each swatch from picHeli00 to picHeli2F.
        ReDim maHelipadPaletteData(0).PaletteData(48 - 1)
        ReDim maHelipadPaletteData(1).PaletteData(48 - 1)
        ReDim maHelipadPaletteData(2).PaletteData(48 - 1)
        ReDim maHelipadPaletteData(3).PaletteData(48 - 1)
        ReDim maHelipadPaletteData(4).PaletteData(48 - 1)
        ReDim maHelipadPaletteData(5).PaletteData(48 - 1)

        ReDim maF2PaletteData(5)
        ReDim maF2PaletteData(0).BGPaletteData(16 - 1)
        ReDim maF2PaletteData(0).SpritePaletteData(16 - 1)
        ReDim maF2PaletteData(1).BGPaletteData(16 - 1)
        ReDim maF2PaletteData(1).SpritePaletteData(16 - 1)
        ReDim maF2PaletteData(2).BGPaletteData(16 - 1)
        ReDim maF2PaletteData(2).SpritePaletteData(16 - 1)
        ReDim maF2PaletteData(3).BGPaletteData(16 - 1)
        ReDim maF2PaletteData(3).SpritePaletteData(16 - 1)
        ReDim maF2PaletteData(4).BGPaletteData(16 - 1)
        ReDim maF2PaletteData(4).SpritePaletteData(16 - 1)
        ReDim maF2PaletteData(5).BGPaletteData(16 - 1)
        ReDim maF2PaletteData(5).SpritePaletteData(16 - 1)

        ' Item n holds n in hex, padded to four characters ("   0" to "   F"). The helipad combo
        ' handlers parse that text back into the byte n.
        For intIndex As Integer = 0 To 15
            cmbHelipadScreenStart.Items.Add(Hex(intIndex).PadLeft(4, " "c))
            cmbHelipadScreenEnd.Items.Add(Hex(intIndex).PadLeft(4, " "c))
        Next
    End Sub

    ''' <summary>
    ''' Slot i of each level's conversion table stands for object value i, so the object sheets
    ''' hold one 32-pixel row per value.
    ''' </summary>
    Private Sub BuildObjectConversionTables()
        For intLevelIndex As Integer = 0 To 5
            For intIndex As Integer = 0 To 255
                ' This maps every value to itself, so FindObjectInConversionTable returns the
                ' value itself for any value from 0 to 255.
                gaObjects(intLevelIndex).ConversionTable(intIndex).ObjectValue = intIndex
                ' Names run from "Object 00" to "Object FF".
                gaObjects(intLevelIndex).ConversionTable(intIndex).Name = "Object " & Hex(intIndex).PadLeft(2, "0")
            Next
        Next
    End Sub

    Private Sub LoadLevel()
        Dim intX As Integer
        Dim intY As Integer
        Dim intRowNumber, intColumnNumber As Integer
        Dim bmp As Bitmap

        ' Each byte is a tile number. Tile n sits at column n Mod 8 and row n / 8 (rounded down)
        ' of picTile's image. For example, tile 27 comes from column 3, row 3, at source pixel
        ' (96, 96).
        For intIndex As Integer = 0 To UBound(maLevelData(gintLevel).LevelData)
            intColumnNumber = maLevelData(gintLevel).LevelData(intIndex) Mod 8
            intRowNumber = Int(maLevelData(gintLevel).LevelData(intIndex) / 8)

            bmp = ImageSubset(CType(picTile.Image, Bitmap), New Rectangle(New Point(0, 0), New Size(32, 32)), New Rectangle(intColumnNumber * 32, intRowNumber * 32, 32, 32))
            ' intY counts rows up from the bottom. The first tile lands at the bottom left: on a
            ' 3072-pixel map its top edge is at y 3040.
            mgfxLevel.DrawImage(bmp, New Point(intX * 32, picLevel.Height - (intY * 32) - 32))
            bmp.Dispose()
            intX += 1

            ' Rows wrap after 16 tiles, which fills the 512-pixel width.
            If intX = 16 Then
                intX = 0
                intY += 1
            End If
        Next

        ' The lines and grid are drawn after all tiles, so tiles cannot cover them.
        ResetObjectDisplayXY()
        DrawScreenLines()
        If chkGridLines.Checked Then DrawScreenGrid()
        ' Drawing into the image does not repaint the control, so Refresh is needed to show the
        ' changes.
        picLevel.Refresh()
    End Sub

    ''' <summary>
    ''' Redraws only the tile at pintIndex and its eight neighbours in the 16-wide grid. The offsets
    ''' ±1, ±15, ±16 and ±17 cover left/right, the diagonals, and the rows below and above.
    ''' </summary>
    Private Sub LoadLevel(ByVal pintIndex As Integer)
        Dim intIndex(8) As Integer
        Dim intX As Integer
        Dim intY As Integer
        Dim intRowNumber, intColumnNumber As Integer
        Dim bmp As Bitmap

        intIndex(0) = pintIndex - 17
        intIndex(1) = pintIndex - 16
        intIndex(2) = pintIndex - 15
        intIndex(3) = pintIndex - 1
        intIndex(4) = pintIndex
        intIndex(5) = pintIndex + 1
        intIndex(6) = pintIndex + 15
        intIndex(7) = pintIndex + 16
        intIndex(8) = pintIndex + 17

        For intIndex2 As Integer = 0 To UBound(intIndex)
            ' This is only a range check on the array. At column 0 or 15, the ±1 neighbours are
            ' tiles at the other edge of an adjacent row, which are redrawn with their own data.
            If intIndex(intIndex2) >= 0 And intIndex(intIndex2) < IIf(gintLevel = 5, 1792, 1536) Then
                intColumnNumber = maLevelData(gintLevel).LevelData(intIndex(intIndex2)) Mod 8
                intRowNumber = Int(maLevelData(gintLevel).LevelData(intIndex(intIndex2)) / 8)
                ' The position comes from the index itself. For example, index 35 is x 3, y 2.
                intX = intIndex(intIndex2) Mod 16
                intY = Int(intIndex(intIndex2) / 16)

                bmp = ImageSubset(CType(picTile.Image, Bitmap), New Rectangle(New Point(0, 0), New Size(32, 32)), New Rectangle(intColumnNumber * 32, intRowNumber * 32, 32, 32))
                mgfxLevel.DrawImage(bmp, New Point(intX * 32, picLevel.Height - (intY * 32) - 32))
                bmp.Dispose()
            End If
        Next
        ' New tiles cover the lines, so they are drawn again. Objects and the coordinate labels
        ' are not touched here.
        DrawScreenLines()
        If chkGridLines.Checked Then DrawScreenGrid()

        picLevel.Refresh()
    End Sub

    Private Sub LoadObjectsToLevel()
        Dim bmpObject, bmpObjectTiles As Bitmap
        Dim intObjectX, intObjectY As Integer
        Dim intIndex, intConversionIndex As Integer

        intObjectY = 0
        ' Any level other than 0 to 4 uses the sixth level's sheet.
        Select Case gintLevel
            Case 0 : bmpObject = My.Resources.Objects_Level1
            Case 1 : bmpObject = My.Resources.Objects_Level2
            Case 2 : bmpObject = My.Resources.Objects_Level3
            Case 3 : bmpObject = My.Resources.Objects_Level4
            Case 4 : bmpObject = My.Resources.Objects_Level5
            Case Else : bmpObject = My.Resources.Objects_Level6
        End Select

        With gaObjects(gintLevel) ' loading objects & their offset to level
            For intIndex = 0 To UBound(.LevelObjects)
                ' The object's value becomes a row index into the sheet.
                intConversionIndex = FindObjectInConversionTable(.LevelObjects(intIndex).ObjectValue)

                ' Each object is a 32×32 cell at row intConversionIndex of the sheet. For example,
                ' index 5 is read from y 160.
                bmpObjectTiles = ImageSubset(bmpObject, New Rectangle(0, 0, 32, 32), New Rectangle(0, intConversionIndex * 32, 32, 32))
                ' The list on picObject shows objects in list order, 8 per row (256 pixels / 32).
                mgfxObject.DrawImage(bmpObjectTiles, New Point(intObjectX * 32, intObjectY * 32))


                ' The cell is made transparent only after it is drawn into the list. The list
                ' therefore shows the background color, while the level shows tiles through it.
                bmpObjectTiles.MakeTransparent(gcclrObjectBackground)
                ' X is in 4-pixel units, shifted 16 pixels left. Y counts pixels up from the
                ' bottom. For example, X 20 and Y 100 with zero offsets draw at (64, Height -
                ' 132).
                mgfxLevel.DrawImage(bmpObjectTiles, New Point((.LevelObjects(intIndex).X + .Offset(intConversionIndex).X) * 4 - 16, picLevel.Height - .LevelObjects(intIndex).Y - 32 + .Offset(intConversionIndex).Y))
                bmpObjectTiles.Dispose()
                intObjectX += 1

                If intObjectX = 8 Then
                    intObjectX = 0
                    intObjectY += 1
                End If
            Next intIndex
        End With
        bmpObject.Dispose()
        picObject.Refresh()
        picLevel.Refresh()

        ' A non-empty rectangle means a selection survived, so its red outline is drawn again over
        ' the newly drawn list.
        If mrectLastObjectSelected <> New Rectangle(New Point(0, 0), New System.Drawing.Size(0, 0)) Then
            mgfxObject.DrawRectangle(New Pen(New SolidBrush(Color.Red), 2), mrectLastObjectSelected)
            picObject.Refresh()
        End If
    End Sub

    Private Sub DrawScreenLines()
        Dim intX, intY As Integer
        Dim intScreensUpToDraw As Integer = IIf(gintLevel = 5, 14, 12)

        ' Draws a black line at every 256-pixel screen boundary measured from the bottom, leaving
        ' out the bottom and top edges. Twelve screens give 11 boundaries.
        For intIndex As Integer = 1 To intScreensUpToDraw - 1 'those -1's are for the numbering starting at 0
            mgfxLevel.DrawLine(New Pen(Brushes.Black), New Point(0, picLevel.Height - (256 * intIndex)), New Point(512, picLevel.Height - (256 * intIndex)))


            If chkGrayLines.Checked Then
                For intY = 1 To 16 - 1
                    mgfxLevel.DrawLine(New Pen(New SolidBrush(Color.FromArgb(255, 100, 100, 100))), New Point(0, picLevel.Height - (256 * intIndex) - intY), New Point(512, picLevel.Height - (256 * intIndex) - intY))
                Next intY
            End If
            mgfxLevel.DrawLine(New Pen(Brushes.Black), New Point(0, picLevel.Height - (256 * intIndex) - 16), New Point(512, picLevel.Height - (256 * intIndex) - 16))
        Next intIndex

        If chkGrayLines.Checked Then
            For intX = 1 To 24 - 1
                mgfxLevel.DrawLine(New Pen(New SolidBrush(Color.FromArgb(255, 100, 100, 100))), New Point(0, picLevel.Height - intX), New Point(512, picLevel.Height - intX))
            Next intX
        End If
        mgfxLevel.DrawLine(New Pen(Brushes.Black), New Point(0, picLevel.Height - 24), New Point(512, picLevel.Height - 24))
    End Sub


    Private Sub DrawScreenGrid()
        ' Green lines every 32 pixels, measured from the bottom and from the right, so they line
        ' up with tiles laid from the bottom left. 512 is a multiple of 32, so both edges agree.
        For intY As Integer = 0 To picLevel.Height Step 32
            mgfxLevel.DrawLine(New Pen(New SolidBrush(Color.FromArgb(255, 0, 255, 0))), New Point(0, picLevel.Height - intY), New Point(512, picLevel.Height - intY))
        Next intY

        For intX As Integer = 0 To picLevel.Width Step 32
            mgfxLevel.DrawLine(New Pen(New SolidBrush(Color.FromArgb(255, 0, 255, 0))), New Point(picLevel.Width - intX, 0), New Point(picLevel.Width - intX, picLevel.Height))
        Next intX
    End Sub

    Public Function isSpecialObject(ByVal pbytObject) As Boolean
        ' True only for the three values &HF0, &HF1 and &HF2.
        Return pbytObject = &HF0 Or pbytObject = &HF1 Or pbytObject = &HF2
    End Function

    Public Function FindObjectInConversionTable(ByVal pintObjectValue As Integer) As Integer
        Dim intIndex As Integer = 0

        ' A linear search of the current level's table that stops at the first match. A value that
        ' is never found returns 0, the same result as a match in slot 0.
        For intLoopVar As Integer = 0 To UBound(gaObjects(gintLevel).ConversionTable)
            If gaObjects(gintLevel).ConversionTable(intLoopVar).ObjectValue = pintObjectValue Then
                intIndex = intLoopVar
                Exit For
            End If
        Next intLoopVar

        Return intIndex
    End Function

    ''' <summary>
    ''' pintX is in 4-pixel units and pintY in pixels from the bottom. A False result for any rule
    ''' below marks the spot as invalid.
    ''' </summary>
    Private Function isPlacementOK(ByVal pintX As Integer, ByVal pintY As Integer) As Boolean
        Dim bolOK As Boolean = True
        'could be simplified later but its more readable this way
        If gintLevel = 0 Then
            ' On the first level, the whole first screen (Y below 256) is rejected before any
            ' other rule is checked.
            If pintY < 256 Then bolOK = False : Return bolOK
        End If

        If pintY < 16 Then
            bolOK = False
        ElseIf pintY Mod 256 >= 239 And pintY Mod 256 <= 255 Then
            bolOK = False
        ElseIf pintX * 4 < 0 Or pintX * 4 > picLevel.Width Then
            bolOK = False
        ElseIf pintY < 0 Or pintY >= picLevel.Height Then
            bolOK = False
        End If

        Return bolOK
    End Function

    Private Sub BuildF2TileArray()
        ' Every flag for every level is cleared first, so only the tile numbers listed below are
        ' marked.
        For intIndex As Integer = 0 To 255
            mabolF2Tiles(0, intIndex) = False
            mabolF2Tiles(1, intIndex) = False
            mabolF2Tiles(2, intIndex) = False
            mabolF2Tiles(3, intIndex) = False
            mabolF2Tiles(4, intIndex) = False
            mabolF2Tiles(5, intIndex) = False
        Next intIndex

        ' Flags are set only for the third, fifth and sixth levels (indexes 2, 4 and 5). The other
        ' levels keep every flag False.
        mabolF2Tiles(2, &H61) = True
        mabolF2Tiles(2, &H62) = True
        mabolF2Tiles(2, &H63) = True

        mabolF2Tiles(2, &H65) = True
        mabolF2Tiles(2, &H66) = True
        mabolF2Tiles(2, &H67) = True
        mabolF2Tiles(2, &H68) = True
        mabolF2Tiles(2, &H69) = True
        mabolF2Tiles(2, &H6A) = True
        mabolF2Tiles(2, &H6B) = True
        mabolF2Tiles(2, &H6C) = True
        mabolF2Tiles(2, &H6D) = True
        mabolF2Tiles(2, &H6E) = True
        mabolF2Tiles(2, &H6F) = True
        mabolF2Tiles(2, &H70) = True
        mabolF2Tiles(2, &H74) = True

        mabolF2Tiles(4, &H5F) = True
        mabolF2Tiles(4, &H60) = True
        mabolF2Tiles(4, &H61) = True
        mabolF2Tiles(4, &H62) = True
        mabolF2Tiles(4, &H63) = True
        mabolF2Tiles(4, &H64) = True
        mabolF2Tiles(4, &H65) = True
        mabolF2Tiles(4, &H66) = True
        mabolF2Tiles(4, &H67) = True
        mabolF2Tiles(4, &H68) = True
        mabolF2Tiles(4, &H69) = True
        mabolF2Tiles(4, &H6A) = True
        mabolF2Tiles(4, &H6B) = True
        mabolF2Tiles(4, &H6C) = True
        mabolF2Tiles(4, &H6D) = True
        mabolF2Tiles(4, &H6E) = True
        mabolF2Tiles(4, &H6F) = True
        mabolF2Tiles(4, &H70) = True
        mabolF2Tiles(4, &H71) = True
        mabolF2Tiles(4, &H72) = True
        mabolF2Tiles(4, &H73) = True
        mabolF2Tiles(4, &H74) = True
        mabolF2Tiles(4, &H75) = True
        mabolF2Tiles(4, &H76) = True
        mabolF2Tiles(4, &H77) = True
        mabolF2Tiles(4, &H78) = True
        mabolF2Tiles(4, &H79) = True
        mabolF2Tiles(4, &H7A) = True
        mabolF2Tiles(4, &H7B) = True

        mabolF2Tiles(5, &H19) = True
        mabolF2Tiles(5, &H1A) = True
        mabolF2Tiles(5, &H4B) = True

        mabolF2Tiles(5, &H70) = True
        mabolF2Tiles(5, &H73) = True
        mabolF2Tiles(5, &H74) = True
        mabolF2Tiles(5, &H75) = True
        mabolF2Tiles(5, &H76) = True
        mabolF2Tiles(5, &H77) = True
        mabolF2Tiles(5, &H78) = True
        mabolF2Tiles(5, &H79) = True
        mabolF2Tiles(5, &H7A) = True
        mabolF2Tiles(5, &H7B) = True
        mabolF2Tiles(5, &H7C) = True
        mabolF2Tiles(5, &H7E) = True
        mabolF2Tiles(5, &H7F) = True
        mabolF2Tiles(5, &H80) = True
        mabolF2Tiles(5, &H81) = True
        mabolF2Tiles(5, &H82) = True
        mabolF2Tiles(5, &H83) = True
    End Sub
End Class
