' Loads an NES ROM file into one byte buffer, decodes each level's palettes into in-memory
' structures, draws the current level's large tiles into a bitmap, and on save writes edited
' palettes and a Y-sorted object list back into that buffer before writing it to disk. OpenROM
' runs the load chain: file bytes, then palettes, pattern tables, level data, objects and screen
' header words, then it selects level 0 for display. SaveROM runs the reverse chain: palettes,
' level data, then objects with their screen header pointers, then the whole buffer goes to the
' file. Every method works through the shared buffer mabytFileData and the per-level tables
' indexed by level 0 to 5. The rendering and palette display use gintLevel to pick the current
' level.
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Math
Imports System.IO
Partial Public Class formMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refreshes the palette swatch controls from the current level's data. Controls are found by
    ''' name plus a two-digit hex index, so index 10 looks up "picBG0A". Background swatches show
    ''' entries 0-15 and sprite swatches show entries 16-31 of the same 32-byte palette.
    ''' </summary>
    Private Sub UpdatePalette()

        Dim intTileColorIndex As Integer
        Dim intHelipadPaletteColorIndex As Integer
        Dim intF2BackgroundPaletteColorIndex As Integer
        Dim intF2SpritePaletteColorIndex As Integer

        For intTileColorIndex = 0 To 15
            grpPalette.Controls("picBG" & Hex(intTileColorIndex).PadLeft(2, "0")).BackColor = NEStoRGB(maPaletteData(gintLevel).PaletteData(intTileColorIndex))
            grpPalette.Controls("picSprite" & Hex(intTileColorIndex).PadLeft(2, "0")).BackColor = NEStoRGB(maPaletteData(gintLevel).PaletteData(intTileColorIndex + 16))
        Next

        ' The helipad palette has 48 entries in three groups of 16, matching the +16 and +32 slots
        ' filled by ReadLevelPaletteData.
        For intHelipadPaletteColorIndex = 0 To 47
            grpPalette.Controls("picHeli" & Hex(intHelipadPaletteColorIndex).PadLeft(2, "0")).BackColor = NEStoRGB(maHelipadPaletteData(gintLevel).PaletteData(intHelipadPaletteColorIndex))
        Next
        ' The stored screen bytes are used directly as combo indices, so each must be within the
        ' combo's item range or SelectedIndex throws.
        cmbHelipadScreenStart.SelectedIndex = maHelipadPaletteData(gintLevel).StartScreen
        cmbHelipadScreenEnd.SelectedIndex = maHelipadPaletteData(gintLevel).EndScreen


        ' A zero address in the level's alternate background palette table means the level has no
        ' such palette, so its swatches are hidden rather than filled.
        If gacintLevelF2BGpaletteAddress(gintLevel) <> 0 Then
            For intF2BackgroundPaletteColorIndex = 0 To 15
                grpPalette.Controls("picF2BG" & Hex(intF2BackgroundPaletteColorIndex).PadLeft(2, "0")).Visible = True
                grpPalette.Controls("picF2BG" & Hex(intF2BackgroundPaletteColorIndex).PadLeft(2, "0")).BackColor = NEStoRGB(maF2PaletteData(gintLevel).BGPaletteData(intF2BackgroundPaletteColorIndex))
            Next
        Else
            For intF2BackgroundPaletteColorIndex = 0 To 15
                grpPalette.Controls("picF2BG" & Hex(intF2BackgroundPaletteColorIndex).PadLeft(2, "0")).Visible = False
            Next

        End If


        ' The alternate sprite palette follows the same rule: a zero address hides the swatches.
        If gacintLevelF2SpritePaletteAddress(gintLevel) <> 0 Then
            For intF2SpritePaletteColorIndex = 0 To 15
                grpPalette.Controls("picF2Sprite" & Hex(intF2SpritePaletteColorIndex).PadLeft(2, "0")).Visible = True
                grpPalette.Controls("picF2Sprite" & Hex(intF2SpritePaletteColorIndex).PadLeft(2, "0")).BackColor = NEStoRGB(maF2PaletteData(gintLevel).SpritePaletteData(intF2SpritePaletteColorIndex))
            Next
        Else

            For intF2SpritePaletteColorIndex = 0 To 15
                grpPalette.Controls("picF2Sprite" & Hex(intF2SpritePaletteColorIndex).PadLeft(2, "0")).Visible = False
            Next

        End If
    End Sub


    ''' <summary>
    ''' Each large tile is made of 16 patterns of 8x8 pixels in a 4x4 grid, which gives a 32x32
    ''' block. The bitmap is 256 pixels wide, so eight large tiles fit per row, and its 608 pixel
    ''' height holds 19 rows. The outer loop runs to the tile count inclusive.
    ''' </summary>
    Private Sub BuildLevelLargeTiles()
        ' Loads and draws the 256 tiles in the level

        Dim bytColorNumber As Byte
        Dim bytLargeTileColor As Byte
        Dim bytBackgroundHalfColor As Byte
        Dim bytSpriteHalfColor As Byte
        Dim intPatternAddress As Integer
        Dim lngTableLevel As Long
        ' Running sub-tile counter that indexes the large tile definition table. It equals large
        ' tile * 16 + sub-tile, so large tile 3, sub-tile 5 reads entry 53.
        Dim longImageIndex As Long
        Dim intLargeTileIndexOffset As Integer

        Dim NewBitmap As New Bitmap(256, 608)
        Dim intTileBlockColumn As Integer
        Dim intTileBlockRow As Integer
        Dim intTilePixelColumn As Integer
        Dim intTilePixelRow As Integer
        Dim intColumn As Integer
        Dim intRow As Integer

        longImageIndex = 0
        For intTileBlockColumn = 0 To gacintLevelTileCount(gintLevel)
            For intTileBlockRow = 0 To 15
                For intTilePixelRow = 0 To 7
                    ' Conditional to set the large tile offset properly for this level.  In most levels, the large tiles 
                    ' begin at 0.  In level 8 and 10, the large tiles do not start a 0, therefore the address data tile index
                    ' must be reduced.  The large tile offset address = (# of Large Tiles) / 16
                    If mabytFileData(gacintLevelLargeTileOffsetAddress(gintLevel)) <> 0 Then
                        ' Large tiles below the offset byte come from level 0's definition and
                        ' pattern tables, unshifted. From that tile on, the level's own tables are
                        ' used and the index is pulled back by offset * 16. For example, with an
                        ' offset of 4, large tile 4 starts at counter 64, and 64 - 64 reads entry
                        ' 0 of this level's table.
                        If intTileBlockColumn < mabytFileData(gacintLevelLargeTileOffsetAddress(gintLevel)) Then
                            lngTableLevel = 0
                            intLargeTileIndexOffset = 0

                        Else
                            lngTableLevel = gintLevel
                            intLargeTileIndexOffset = mabytFileData(gacintLevelLargeTileOffsetAddress(gintLevel)) * 16
                        End If

                    Else
                        lngTableLevel = gintLevel
                        intLargeTileIndexOffset = 0

                    End If
                    For intTilePixelColumn = 0 To 7
                        ' Sub-tiles fill a 4-wide grid, and the row uses 15 - sub-tile, so
                        ' sub-tiles 0-3 form the bottom row of the block and 12-15 form the top
                        ' row. For example, large tile 9, sub-tile 5, pixel (2,3) gives column 32
                        ' + 8 + 2 = 42 and row 32 + Int(2.5)*8 + 3 = 51.
                        intColumn = (intTileBlockColumn Mod 8) * 32 + (intTileBlockRow Mod 4) * 8 + intTilePixelColumn
                        intRow = Int(intTileBlockColumn / 8) * 32 + Int((15 - intTileBlockRow) / 4) * 8 + intTilePixelRow


                        ' The definition byte is a pattern number. Each pattern is 16 bytes: 8
                        ' bytes of low bit-plane, then 8 bytes of high bit-plane, which is why the
                        ' second plane is read at +8.
                        intPatternAddress = mabytFileData(gacintLevelLargeTileDefinitionAddress(lngTableLevel) + longImageIndex - intLargeTileIndexOffset) * 16

                        ' Large tiles flagged for this level use the alternate pattern table, but
                        ' their colours still come from the level's normal palette.
                        If mabolF2Tiles(gintLevel, intTileBlockColumn) Then
                            ' The mask picks bit 7 - column, so the leftmost pixel is bit 7 of the
                            ' row byte.
                            bytBackgroundHalfColor = maF2PatternTable(lngTableLevel).PatternTableData(intPatternAddress + intTilePixelRow) And Pow(2, (7 - intTilePixelColumn))
                            bytSpriteHalfColor = maF2PatternTable(lngTableLevel).PatternTableData(intPatternAddress + intTilePixelRow + 8) And Pow(2, (7 - intTilePixelColumn))
                        Else
                            bytBackgroundHalfColor = maPatternTable(lngTableLevel).PatternTableData(intPatternAddress + intTilePixelRow) And Pow(2, (7 - intTilePixelColumn))
                            bytSpriteHalfColor = maPatternTable(lngTableLevel).PatternTableData(intPatternAddress + intTilePixelRow + 8) And Pow(2, (7 - intTilePixelColumn))
                        End If


                        ' Combines the two plane bits into a colour number 0-3, with the low plane
                        ' as bit 0 and the high plane as bit 1.
                        bytColorNumber = IIf(bytBackgroundHalfColor = 0, 0, 1) + IIf(bytSpriteHalfColor = 0, 0, 2)
                        ' One palette byte per large tile holds four 2-bit groups, one per 16x16
                        ' quadrant. Bits 7-6 are bottom-right, 5-4 bottom-left, 3-2 top-right and
                        ' 1-0 top-left. For example, &HB4 gives groups 2, 3, 1 and 0 in that
                        ' order.
                        Select Case intTileBlockRow
                            Case 2, 3, 6, 7
                                bytLargeTileColor = (mabytFileData(gacintLevelLargeTilePaletteAddress(gintLevel) + intTileBlockColumn) And &HC0) / 64
                            Case 0, 1, 4, 5
                                bytLargeTileColor = (mabytFileData(gacintLevelLargeTilePaletteAddress(gintLevel) + intTileBlockColumn) And &H30) / 16
                            Case 10, 11, 14, 15
                                bytLargeTileColor = (mabytFileData(gacintLevelLargeTilePaletteAddress(gintLevel) + intTileBlockColumn) And &HC) / 4
                            Case 8, 9, 12, 13
                                bytLargeTileColor = mabytFileData(gacintLevelLargeTilePaletteAddress(gintLevel) + intTileBlockColumn) And &H3
                        End Select
                        ' The final index is colour number + group * 4, which always lands in
                        ' 0-15, the background half of the palette. Colour 2 in group 3 picks
                        ' entry 14.
                        NewBitmap.SetPixel(intColumn, intRow, NEStoRGB((maPaletteData(gintLevel).PaletteData(bytColorNumber + bytLargeTileColor * 4))))
                    Next intTilePixelColumn
                Next intTilePixelRow
                ' Advanced once per sub-tile, after all 8 of its pixel rows are drawn, so every
                ' pixel of a sub-tile reads the same definition byte.
                longImageIndex = longImageIndex + 1
            Next intTileBlockRow
        Next intTileBlockColumn

        'Set the image
        picTile.Image = NewBitmap
        ' To fit the image size, the image height cannot be set programmatically
        ' it must be done at design time not in code. So, using AutoSize to 
        ' fit the tile image at design time. Then when the program executes
        ' the height must be changed to match / fit the new aspect ratio of the
        ' image.
        picTile.Height = picTile.Image.Height

        'Refresh the picture box
        picTile.Refresh()

    End Sub
    ''' <summary>
    ''' Draws the same large tile sheet into picTile as BuildLevelLargeTiles, with the same layout,
    ''' offset and palette rules. The difference is that every tile takes its patterns from the
    ''' normal pattern table.
    ''' </summary>
    Private Sub BuildObjectImages()

        Dim bytColorNumber As Byte
        Dim bytLargeTileColor As Byte
        Dim bytBackgroundHalfColor As Byte
        Dim bytSpriteHalfColor As Byte
        Dim intPatternAddress As Integer
        Dim lngTableLevel As Long
        Dim longImageIndex As Long
        Dim intLargeTileIndexOffset As Integer

        Dim NewBitmap As New Bitmap(256, 608)
        Dim intTileBlockColumn As Integer
        Dim intTileBlockRow As Integer
        Dim intTilePixelColumn As Integer
        Dim intTilePixelRow As Integer
        Dim intColumn As Integer
        Dim intRow As Integer

        longImageIndex = 0
        For intTileBlockColumn = 0 To gacintLevelTileCount(gintLevel)
            For intTileBlockRow = 0 To 15
                For intTilePixelRow = 0 To 7

                    ' Conditional to set the large tile offset properly for this level.  In most levels, the large tiles 
                    ' begin at 0.  In level 8 and 10, the large tiles do not start a 0, therefore the address data tile index
                    ' must be reduced.  The large tile offset address = (# of Large Tiles) / 16


                    If mabytFileData(gacintLevelLargeTileOffsetAddress(gintLevel)) <> 0 Then
                        If intTileBlockColumn < mabytFileData(gacintLevelLargeTileOffsetAddress(gintLevel)) Then
                            lngTableLevel = 0
                            intLargeTileIndexOffset = 0

                        Else
                            lngTableLevel = gintLevel
                            intLargeTileIndexOffset = mabytFileData(gacintLevelLargeTileOffsetAddress(gintLevel)) * 16
                        End If

                    Else
                        lngTableLevel = gintLevel
                        intLargeTileIndexOffset = 0

                    End If
                    For intTilePixelColumn = 0 To 7
                        intColumn = (intTileBlockColumn Mod 8) * 32 + (intTileBlockRow Mod 4) * 8 + intTilePixelColumn
                        intRow = Int(intTileBlockColumn / 8) * 32 + Int((15 - intTileBlockRow) / 4) * 8 + intTilePixelRow

                        intPatternAddress = mabytFileData(gacintLevelLargeTileDefinitionAddress(lngTableLevel) + longImageIndex - intLargeTileIndexOffset) * 16
                        ' The alternate-tile flag is never consulted here, unlike in
                        ' BuildLevelLargeTiles.
                        bytBackgroundHalfColor = maPatternTable(lngTableLevel).PatternTableData(intPatternAddress + intTilePixelRow) And Pow(2, (7 - intTilePixelColumn))
                        bytSpriteHalfColor = maPatternTable(lngTableLevel).PatternTableData(intPatternAddress + intTilePixelRow + 8) And Pow(2, (7 - intTilePixelColumn))
                        bytColorNumber = IIf(bytBackgroundHalfColor = 0, 0, 1) + IIf(bytSpriteHalfColor = 0, 0, 2)
                        Select Case intTileBlockRow
                            Case 2, 3, 6, 7
                                bytLargeTileColor = (mabytFileData(gacintLevelLargeTilePaletteAddress(gintLevel) + intTileBlockColumn) And &HC0) / 64
                            Case 0, 1, 4, 5
                                bytLargeTileColor = (mabytFileData(gacintLevelLargeTilePaletteAddress(gintLevel) + intTileBlockColumn) And &H30) / 16
                            Case 10, 11, 14, 15
                                bytLargeTileColor = (mabytFileData(gacintLevelLargeTilePaletteAddress(gintLevel) + intTileBlockColumn) And &HC) / 4
                            Case 8, 9, 12, 13
                                bytLargeTileColor = mabytFileData(gacintLevelLargeTilePaletteAddress(gintLevel) + intTileBlockColumn) And &H3
                        End Select
                        NewBitmap.SetPixel(intColumn, intRow, NEStoRGB((maPaletteData(gintLevel).PaletteData(bytColorNumber + bytLargeTileColor * 4))))
                    Next intTilePixelColumn
                Next intTilePixelRow
                longImageIndex = longImageIndex + 1
            Next intTileBlockRow
        Next intTileBlockColumn

        'Set the image
        picTile.Image = NewBitmap
        ' To fit the image size, the image height cannot be set programmatically
        ' it must be done at design time not in code. So, using AutoSize to 
        ' fit the tile image at design time. Then when the program executes
        ' the height must be changed to match / fit the new aspect ratio of the
        ' image.
        picTile.Height = picTile.Image.Height

        'Refresh the picture box
        picTile.Refresh()

    End Sub

    ''' <summary>
    ''' Sorts each level's objects by Y, stores the new order back into gaObjects, and packs them
    ''' into the buffer as one list per 256-unit screen. Each list ends in &amp;HEF. The two-byte
    ''' screen header pointers are rebuilt as it goes.
    ''' </summary>
    Private Sub SortAndPackObjectAndScreenAddressDatatoROM()
        Dim blnObjectWritten() As Boolean
        Dim intLowYValue As Integer
        Dim intLowYIndex As Integer
        ' Scratch copy with the same shape as gaObjects. The loop below grows each level's object
        ' array to match the source count.
        Dim newObject(UBound(gaObjects)) As LevelObjectStruct

        Dim intWriteAddress As Integer
        Dim intScreenByteCount As Integer
        Dim intScreenValue As Integer

        For intLevelIndex = 0 To 5
            For intObjectIndex = 0 To UBound(gaObjects(intLevelIndex).LevelObjects)
                ReDim Preserve newObject(intLevelIndex).LevelObjects(intObjectIndex)
            Next
        Next

        For intLevelIndex = 0 To 5
            ' A fresh all-False array per level marks which source objects have already been
            ' placed.
            ReDim blnObjectWritten(UBound(gaObjects(intLevelIndex).LevelObjects))

            intScreenValue = 0
            intScreenByteCount = 0

            ' This is a selection sort. Each output slot takes the lowest-Y unplaced object, and
            ' the strict < keeps equal Y values in their original order. For example, Ys of 300,
            ' 40, 40 are placed as indices 1, 2, 0.
            For intObjectIndex = 0 To UBound(gaObjects(intLevelIndex).LevelObjects)
                intLowYValue = Integer.MaxValue
                For intSearchIndex = 0 To UBound(gaObjects(intLevelIndex).LevelObjects)
                    If blnObjectWritten(intSearchIndex) = False Then
                        If gaObjects(intLevelIndex).LevelObjects(intSearchIndex).Y < intLowYValue Then
                            intLowYIndex = intSearchIndex
                            intLowYValue = gaObjects(intLevelIndex).LevelObjects(intSearchIndex).Y
                        End If
                    End If
                Next
                ' The Integer.MaxValue sentinel is still set only when no unplaced object had a
                ' smaller Y. In that case execution stops in an attached debugger and the slot
                ' keeps its default values.
                If intLowYValue <> Integer.MaxValue Then
                    blnObjectWritten(intLowYIndex) = True
                    newObject(intLevelIndex).LevelObjects(intObjectIndex).X = gaObjects(intLevelIndex).LevelObjects(intLowYIndex).X
                    newObject(intLevelIndex).LevelObjects(intObjectIndex).Y = gaObjects(intLevelIndex).LevelObjects(intLowYIndex).Y
                    newObject(intLevelIndex).LevelObjects(intObjectIndex).ObjectValue = gaObjects(intLevelIndex).LevelObjects(intLowYIndex).ObjectValue
                    newObject(intLevelIndex).LevelObjects(intObjectIndex).SpawnAtBottom = gaObjects(intLevelIndex).LevelObjects(intLowYIndex).SpawnAtBottom
                Else
                    'Error
                    Debugger.Break()
                End If
            Next
            ' After this copy the editor's object list follows the sorted order, which is why
            ' SaveROM redraws the level afterward.
            For intObjectIndex = 0 To UBound(gaObjects(intLevelIndex).LevelObjects)
                'Add back to original array
                gaObjects(intLevelIndex).LevelObjects(intObjectIndex).X = newObject(intLevelIndex).LevelObjects(intObjectIndex).X
                gaObjects(intLevelIndex).LevelObjects(intObjectIndex).Y = newObject(intLevelIndex).LevelObjects(intObjectIndex).Y
                gaObjects(intLevelIndex).LevelObjects(intObjectIndex).ObjectValue = newObject(intLevelIndex).LevelObjects(intObjectIndex).ObjectValue
                gaObjects(intLevelIndex).LevelObjects(intObjectIndex).SpawnAtBottom = newObject(intLevelIndex).LevelObjects(intObjectIndex).SpawnAtBottom
            Next

            ' Objects are packed back to back from the level's data start. Nothing here checks
            ' them against the space that follows.
            intWriteAddress = gacintLevelObjectDataHeaderAddress(intLevelIndex)

            For intObjectIndex = 0 To UBound(gaObjects(intLevelIndex).LevelObjects)
                ' Each time an object's Y leaves the current 256-unit screen, the current list is
                ' closed with &HEF and the screen counter advances. Empty screens in between get
                ' their own &HEF and pointer.
                Do While (gaObjects(intLevelIndex).LevelObjects(intObjectIndex).Y - intScreenValue) > 255
                    intScreenValue += 256
                    ' This is skipped only for level 0's first object, so no terminator or pointer
                    ' is written for screens that object jumps past.
                    If ((intLevelIndex = 0) And (intObjectIndex = 0)) = False Then   'ie. Screen 0; Object 0
                        mabytFileData(intWriteAddress) = &HEF
                        intWriteAddress = intWriteAddress + 1
                        ' Each screen pointer is the previous screen's pointer plus its bytes plus
                        ' 1 for the &HEF. For example, 1000 + 5 + 1 = 1006 is stored low byte
                        ' first as &HEE, &H03. Screen 0's pointer is never computed here, so it
                        ' must already hold the value read by BuildScreenHeaderAddressData.
                        maintScreenHeaderAddressData(intLevelIndex, Int(intScreenValue / 256)) = maintScreenHeaderAddressData(intLevelIndex, Int(intScreenValue / 256) - 1) + intScreenByteCount + 1
                        mabytFileData(gacintLevelScreenHeaderStartAddress(intLevelIndex) + Int(intScreenValue / 256) * 2) = maintScreenHeaderAddressData(intLevelIndex, Int(intScreenValue / 256)) And &HFF
                        mabytFileData(gacintLevelScreenHeaderStartAddress(intLevelIndex) + Int(intScreenValue / 256) * 2 + 1) = (maintScreenHeaderAddressData(intLevelIndex, Int(intScreenValue / 256)) And &HFF00) / 256
                        intScreenByteCount = 0
                    End If
                    ' In level 0, every screen crossing after the first object overwrites the
                    ' screen-0 header word with the offset of the terminator just written, less
                    ' 16, low byte first.
                    If intLevelIndex = 0 And intObjectIndex <> 0 Then
                        mabytFileData(gacintLevelScreenHeaderStartAddress(0)) = (intWriteAddress - 1 - 16) And &HFF
                        mabytFileData(gacintLevelScreenHeaderStartAddress(0) + 1) = (intWriteAddress - 1 - 16 And &HFF00) / 256
                    End If
                Loop
                ' Special objects take 2 bytes: the value, then the Y offset within the screen.
                ' All other objects take 3 bytes: the Y offset, the X position with bit 7 set for
                ' SpawnAtBottom, and the value.
                If isSpecialObject(gaObjects(intLevelIndex).LevelObjects(intObjectIndex).ObjectValue) Then
                    mabytFileData(intWriteAddress) = gaObjects(intLevelIndex).LevelObjects(intObjectIndex).ObjectValue
                    ' The Y offset is always 0-255 because the loop above has already advanced the
                    ' screen past any larger difference.
                    mabytFileData(intWriteAddress + 1) = gaObjects(intLevelIndex).LevelObjects(intObjectIndex).Y - intScreenValue
                    intWriteAddress = intWriteAddress + 2
                    intScreenByteCount += 2
                Else
                    mabytFileData(intWriteAddress) = gaObjects(intLevelIndex).LevelObjects(intObjectIndex).Y - intScreenValue
                    ' X must stay below &H80 when SpawnAtBottom is set, or the sum no longer fits
                    ' in a byte and the assignment throws.
                    mabytFileData(intWriteAddress + 1) = gaObjects(intLevelIndex).LevelObjects(intObjectIndex).X + IIf(gaObjects(intLevelIndex).LevelObjects(intObjectIndex).SpawnAtBottom, &H80, 0)
                    mabytFileData(intWriteAddress + 2) = gaObjects(intLevelIndex).LevelObjects(intObjectIndex).ObjectValue
                    intWriteAddress = intWriteAddress + 3
                    intScreenByteCount += 3
                End If
            Next

            ' The last list ends with &HEF too, and every screen above it gets an empty list.
            For intScreen As Integer = intScreenValue / 256 + 1 To IIf(intLevelIndex = 5, 13, 11)
                mabytFileData(intWriteAddress) = &HEF
                intWriteAddress = intWriteAddress + 1
                maintScreenHeaderAddressData(intLevelIndex, intScreen) = maintScreenHeaderAddressData(intLevelIndex, intScreen - 1) + intScreenByteCount + 1
                mabytFileData(gacintLevelScreenHeaderStartAddress(intLevelIndex) + intScreen * 2) = maintScreenHeaderAddressData(intLevelIndex, intScreen) And &HFF
                mabytFileData(gacintLevelScreenHeaderStartAddress(intLevelIndex) + intScreen * 2 + 1) = (maintScreenHeaderAddressData(intLevelIndex, intScreen) And &HFF00) / 256
                intScreenByteCount = 0
            Next
            ' Closes the top screen's list, which has no following screen to terminate it.
            mabytFileData(intWriteAddress) = &HEF

        Next intLevelIndex
    End Sub

    ''' <summary>
    ''' Loads each level's screen header words into maintScreenHeaderAddressData, low byte first, so
    ''' &amp;H34 then &amp;H12 becomes &amp;H1234. Levels 0-4 have 12 words and level 5 has 14.
    ''' SortAndPackObjectAndScreenAddressDatatoROM chains its new pointers from these values, so
    ''' this must run after every load.
    ''' </summary>
    Private Sub BuildScreenHeaderAddressData()
        Dim intLevelIndex As Integer
        Dim intScreenIndex As Integer

        For intLevelIndex = 0 To 5
            If intLevelIndex = 5 Then
                For intScreenIndex = 0 To 13
                    maintScreenHeaderAddressData(intLevelIndex, intScreenIndex) = mabytFileData(gacintLevelScreenHeaderStartAddress(intLevelIndex) + intScreenIndex * 2) + mabytFileData(gacintLevelScreenHeaderStartAddress(intLevelIndex) + intScreenIndex * 2 + 1) * 256
                Next
            Else
                For intScreenIndex = 0 To 11
                    maintScreenHeaderAddressData(intLevelIndex, intScreenIndex) = mabytFileData(gacintLevelScreenHeaderStartAddress(intLevelIndex) + intScreenIndex * 2) + mabytFileData(gacintLevelScreenHeaderStartAddress(intLevelIndex) + intScreenIndex * 2 + 1) * 256
                Next
            End If
        Next

    End Sub


    ''' <summary>
    ''' Copies each level's 32-byte palette, 48-slot helipad palette, helipad screen range and both
    ''' 16-byte alternate palettes from the buffer. Each file byte is read at the table address + 2,
    ''' and WritePaletteData uses the same offsets.
    ''' </summary>
    Private Sub ReadLevelPaletteData()
        Dim intHelipadIndex As Integer
        Dim intF2BackgroundPaletteColorIndex As Integer
        Dim intF2SpritePaletteColorIndex As Integer
        Dim intLevelIndex As Integer
        Dim intLevelStartAddress As Integer
        Dim intLevelEndAddress As Integer
        Dim intAddress As Integer
        For intLevelIndex = 0 To 5
            intLevelStartAddress = gacintLevelPaletteAddress(intLevelIndex)
            intLevelEndAddress = gacintLevelPaletteAddress(intLevelIndex) + 31
            For intAddress = intLevelStartAddress To intLevelEndAddress
                maPaletteData(intLevelIndex).PaletteData(intAddress - gacintLevelPaletteAddress(intLevelIndex)) = mabytFileData(intAddress + 2)
            Next


            ' When the byte at &H1D714 is &HFE, a second address table is used. Its helipad groups
            ' hold 4 entries each, spaced 7 bytes apart (+2, +9, +16), and fill slots 0-3, 16-19
            ' and 32-35. Otherwise each group holds 16 entries spaced 19 bytes apart (+2, +21,
            ' +40).
            If mabytFileData(&H1D714) = &HFE Then
                For intAddress = gacintLevelHelipadPaletteHACKEDAddress(intLevelIndex) To gacintLevelHelipadPaletteHACKEDAddress(intLevelIndex) + 3
                    maHelipadPaletteData(intLevelIndex).PaletteData(intAddress - gacintLevelHelipadPaletteHACKEDAddress(intLevelIndex)) = mabytFileData(intAddress + 2)
                    maHelipadPaletteData(intLevelIndex).PaletteData(intAddress - gacintLevelHelipadPaletteHACKEDAddress(intLevelIndex) + 16) = mabytFileData(intAddress + 9)
                    maHelipadPaletteData(intLevelIndex).PaletteData(intAddress - gacintLevelHelipadPaletteHACKEDAddress(intLevelIndex) + 32) = mabytFileData(intAddress + 16)
                Next
            Else
                For intAddress = gacintLevelHelipadPaletteAddress(intLevelIndex) To gacintLevelHelipadPaletteAddress(intLevelIndex) + 15
                    maHelipadPaletteData(intLevelIndex).PaletteData(intAddress - gacintLevelHelipadPaletteAddress(intLevelIndex)) = mabytFileData(intAddress + 2)
                    maHelipadPaletteData(intLevelIndex).PaletteData(intAddress - gacintLevelHelipadPaletteAddress(intLevelIndex) + 16) = mabytFileData(intAddress + 21)
                    maHelipadPaletteData(intLevelIndex).PaletteData(intAddress - gacintLevelHelipadPaletteAddress(intLevelIndex) + 32) = mabytFileData(intAddress + 40)
                Next
            End If
            maHelipadPaletteData(intLevelIndex).StartScreen = mabytFileData(gacintLevelHelipadScreenAddress(intLevelIndex))
            maHelipadPaletteData(intLevelIndex).EndScreen = mabytFileData(gacintLevelHelipadScreenAddress(intLevelIndex) + 1)

            ' The alternate palettes are read for every level, even when their address is zero.
            ' Such levels have their swatches hidden by UpdatePalette and are skipped by
            ' WritePaletteData.
            For intF2BackgroundPaletteColorIndex = gacintLevelF2BGpaletteAddress(intLevelIndex) To gacintLevelF2BGpaletteAddress(intLevelIndex) + 15
                maF2PaletteData(intLevelIndex).BGPaletteData(intF2BackgroundPaletteColorIndex - gacintLevelF2BGpaletteAddress(intLevelIndex)) = mabytFileData(intF2BackgroundPaletteColorIndex + 2)
            Next

            For intF2SpritePaletteColorIndex = gacintLevelF2SpritePaletteAddress(intLevelIndex) To gacintLevelF2SpritePaletteAddress(intLevelIndex) + 15
                maF2PaletteData(intLevelIndex).SpritePaletteData(intF2SpritePaletteColorIndex - gacintLevelF2SpritePaletteAddress(intLevelIndex)) = mabytFileData(intF2SpritePaletteColorIndex + 2)
            Next

        Next

        ' Hide all unused helipad palette buttons
        If mabytFileData(&H1D714) = &HFE Then

            ' In the 4-entry layout only indices whose value mod 16 is 0-3 hold data. For example,
            ' &H13 stays visible and &H14 is hidden.
            For intHelipadIndex = 0 To 47
                If intHelipadIndex Mod 16 > 3 Then
                    grpPalette.Controls("picHeli" & Hex(intHelipadIndex).PadLeft(2, "0")).Hide()
                End If
            Next
        End If

    End Sub


    ''' <summary>
    ''' Mirrors ReadLevelPaletteData into the buffer with the same +2 offsets and the same
    ''' &amp;HFE-selected helipad layout. The file on disk is untouched until SaveROM writes the
    ''' buffer.
    ''' </summary>
    Private Sub WritePaletteData()

        Dim intF2BackgroundPaletteColorIndex As Integer
        Dim intF2SpritePaletteColorIndex As Integer
        Dim intLevelIndex As Integer
        Dim intLevelStartAddress As Integer
        Dim intLevelEndAddress As Integer
        Dim intAddress As Integer


        For intLevelIndex = 0 To 5
            intLevelStartAddress = gacintLevelPaletteAddress(intLevelIndex)
            intLevelEndAddress = gacintLevelPaletteAddress(intLevelIndex) + 31
            For intAddress = intLevelStartAddress To intLevelEndAddress
                mabytFileData(intAddress + 2) = maPaletteData(intLevelIndex).PaletteData(intAddress - gacintLevelPaletteAddress(intLevelIndex))
            Next

            If mabytFileData(&H1D714) = &HFE Then
                For intAddress = gacintLevelHelipadPaletteHACKEDAddress(intLevelIndex) To gacintLevelHelipadPaletteHACKEDAddress(intLevelIndex) + 3
                    mabytFileData(intAddress + 2) = maHelipadPaletteData(intLevelIndex).PaletteData(intAddress - gacintLevelHelipadPaletteHACKEDAddress(intLevelIndex))
                    mabytFileData(intAddress + 9) = maHelipadPaletteData(intLevelIndex).PaletteData(intAddress - gacintLevelHelipadPaletteHACKEDAddress(intLevelIndex) + 16)
                    mabytFileData(intAddress + 16) = maHelipadPaletteData(intLevelIndex).PaletteData(intAddress - gacintLevelHelipadPaletteHACKEDAddress(intLevelIndex) + 32)
                Next
            Else
                For intAddress = gacintLevelHelipadPaletteAddress(intLevelIndex) To gacintLevelHelipadPaletteAddress(intLevelIndex) + 15
                    mabytFileData(intAddress + 2) = maHelipadPaletteData(intLevelIndex).PaletteData(intAddress - gacintLevelHelipadPaletteAddress(intLevelIndex))
                    mabytFileData(intAddress + 21) = maHelipadPaletteData(intLevelIndex).PaletteData(intAddress - gacintLevelHelipadPaletteAddress(intLevelIndex) + 16)
                    mabytFileData(intAddress + 40) = maHelipadPaletteData(intLevelIndex).PaletteData(intAddress - gacintLevelHelipadPaletteAddress(intLevelIndex) + 32)
                Next
            End If
            mabytFileData(gacintLevelHelipadScreenAddress(intLevelIndex)) = maHelipadPaletteData(intLevelIndex).StartScreen
            mabytFileData(gacintLevelHelipadScreenAddress(intLevelIndex) + 1) = maHelipadPaletteData(intLevelIndex).EndScreen

            ' Levels with a zero address have no alternate palette, so nothing is written for
            ' them.
            If gacintLevelF2BGpaletteAddress(intLevelIndex) <> 0 Then

                For intF2BackgroundPaletteColorIndex = gacintLevelF2BGpaletteAddress(intLevelIndex) To gacintLevelF2BGpaletteAddress(intLevelIndex) + 15
                    mabytFileData(intF2BackgroundPaletteColorIndex + 2) = maF2PaletteData(intLevelIndex).BGPaletteData(intF2BackgroundPaletteColorIndex - gacintLevelF2BGpaletteAddress(intLevelIndex))
                Next

            End If

            If gacintLevelF2SpritePaletteAddress(intLevelIndex) <> 0 Then
                For intF2SpritePaletteColorIndex = gacintLevelF2SpritePaletteAddress(intLevelIndex) To gacintLevelF2SpritePaletteAddress(intLevelIndex) + 15
                    mabytFileData(intF2SpritePaletteColorIndex + 2) = maF2PaletteData(intLevelIndex).SpritePaletteData(intF2SpritePaletteColorIndex - gacintLevelF2SpritePaletteAddress(intLevelIndex))
                Next


            End If

        Next

    End Sub

    ''' <summary>
    ''' Order matters: palettes, level data and objects must all be in the buffer before the single
    ''' WriteAllBytes call. If the write throws, the unsaved flag is left set.
    ''' </summary>
    Private Sub SaveROM()
        WritePaletteData()
        PackContiguousLevelDatatoROM()
        SortAndPackObjectAndScreenAddressDatatoROM()
        File.WriteAllBytes(mstrROMFilePath, mabytFileData)
        mbolNotSaved = False
        ' The objects were sorted by Y, so the object list is redrawn in its new order.
        radLevel_Changed(gintLevel)
    End Sub

    ''' <summary>
    ''' A cancelled dialog leaves FileName empty, so the path and title stay unchanged and nothing
    ''' is written.
    ''' </summary>
    Private Sub SaveROMAs()
        Dim dlgSaveFile As New SaveFileDialog

        dlgSaveFile.Filter = "NES Files|*.NES"
        dlgSaveFile.ShowDialog()

        If (dlgSaveFile.FileName <> "") Then
            Me.Text = "Jackal Level Editor   v:" & Application.ProductVersion & Space(20) & "ROM: " & dlgSaveFile.FileName
            ' The new path becomes the target for every later SaveROM call.
            mstrROMFilePath = dlgSaveFile.FileName
            SaveROM()
        End If
    End Sub

    Private Sub OpenROM()

        ' Creates a instance of the OpenFileDiaglog class
        Dim dlgOpenFile As New OpenFileDialog

        ' Sets filter string to allow NES files *.nes
        dlgOpenFile.Filter = "NES Files|*.NES"

        ' Opens open file dialogue and waits for user selection
        dlgOpenFile.ShowDialog()

        ' Test to see if a file was selected by checking for a null
        ' file name string.
        If (dlgOpenFile.FileName <> "") Then
            ' Set window title to currently selected NES ROM file
            Me.Text = "Jackal Level Editor   v:" & Application.ProductVersion & Space(20) & "ROM: " & dlgOpenFile.FileName

            ' Keeps the path so SaveROM writes back to the same file.
            mstrROMFilePath = dlgOpenFile.FileName
            mabytFileData = Nothing
            mabytFileData = GetAllFileData(mstrROMFilePath, True).ReturnData
            ' Drops the previous ROM's objects before they are rebuilt from the new buffer.
            gaObjects(0).LevelObjects = Nothing
            gaObjects(1).LevelObjects = Nothing
            gaObjects(2).LevelObjects = Nothing
            gaObjects(3).LevelObjects = Nothing
            gaObjects(4).LevelObjects = Nothing
            gaObjects(5).LevelObjects = Nothing

            ' The loaders all read from the freshly loaded buffer. BuildScreenHeaderAddressData
            ' supplies the screen-0 pointers that saving later chains from.
            ReadLevelPaletteData()
            BuildPatternTables()
            BuildContiguousLevelData()
            BuildObjectData()
            BuildScreenHeaderAddressData()
            ' Setting Checked to True on an already checked radio button raises no change event,
            ' so the handler is called directly in that case to draw level 0.
            If maradLevel(0).Checked = False Then
                maradLevel(0).Checked = True
            Else
                radLevel_Changed(0)

            End If
        Else
            End 'Quit program
        End If

    End Sub

End Class
