' STAND-IN: writes a synthetic 128 KiB cartridge image for the level editor, since no real image
' may be had. Its layout follows the address tables in src/modGlobals.vb; the art is made up.
' Usage: mono SampleImage.exe PATH.nes
Imports System.IO

Public Module SampleImage

    ' Codes with a colour of their own (not black) in NEStoRGB.
    Private ReadOnly macbytColors() As Byte = {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26, 27, 28,
                                               32, 33, 34, 35, 36, 37, 38, 39, 40, 41, 42, 43, 44, 45, 48, 49, 50, 51, 52, 53, 54, 55, 56, 57, 58, 59, 60, 61}

    Public Function Build() As Byte()
        Dim abytFile(&H20010 - 1) As Byte
        Dim intScreens, intPointer, intAddress As Integer
        Dim abytPattern(4095) As Byte

        abytFile(0) = &H4E : abytFile(1) = &H45 : abytFile(2) = &H53 : abytFile(3) = &H1A : abytFile(4) = 8
        intPointer = &H10

        For intLevel As Integer = 0 To 5
            intScreens = If(intLevel = 5, 14, 12)

            ' Map: pages of 128 bytes read backwards from the header address; 16 tiles a row.
            For intIndex As Integer = 0 To intScreens * 128 - 1
                intAddress = gacintLevelLargeTileDataHeaderAddress(intLevel) - (intIndex \ 128) * 128 + intIndex Mod 128
                abytFile(intAddress) = CByte(((intIndex \ 16) \ 2 + (intIndex Mod 16) \ 2 + intLevel) Mod (gacintLevelTileCount(intLevel) + 1))
            Next

            ' Large tiles: 16 pattern numbers each and one palette byte each. Where the offset byte
            ' is 17, the first 17 large tiles are level 1's.
            abytFile(gacintLevelLargeTileOffsetAddress(intLevel)) = CByte(If(intLevel = 1 Or intLevel = 3 Or intLevel = 4, 17, 0))
            For intTile As Integer = abytFile(gacintLevelLargeTileOffsetAddress(intLevel)) To gacintLevelTileCount(intLevel)
                For intIndex As Integer = 0 To 15
                    abytFile(gacintLevelLargeTileDefinitionAddress(intLevel) + (intTile - abytFile(gacintLevelLargeTileOffsetAddress(intLevel))) * 16 + intIndex) = CByte((intTile * 3 + intLevel * 7) And &HFF)
                Next
            Next
            For intTile As Integer = 0 To gacintLevelTileCount(intLevel)
                abytFile(gacintLevelLargeTilePaletteAddress(intLevel) + intTile) = CByte((intTile * 37 + intLevel * 11) And &HFF)
            Next

            ' Pattern table: one record (bank 0) pointing at 2 skipped bytes and a run-length stream
            ' of 4096 bytes, 16 for each of 256 patterns: pattern p has its top (p Mod 8) + 1 rows
            ' set in the low plane and its left columns set in the high plane.
            For intIndex As Integer = 0 To 4095
                abytPattern(intIndex) = CByte(If(intIndex Mod 16 < 8, If(intIndex Mod 8 <= (intIndex \ 16) Mod 8, &HFF, 0), (&HFF << ((intIndex \ 128) Mod 8)) And &HFF))
            Next
            abytFile(gacintLevelPatternTableAddress(intLevel)) = 0
            abytFile(gacintLevelPatternTableAddress(intLevel) + 1) = CByte((intPointer - &H10) And &HFF)
            abytFile(gacintLevelPatternTableAddress(intLevel) + 2) = CByte(&H80 + (intPointer - &H10) \ 256)
            abytFile(gacintLevelPatternTableAddress(intLevel) + 3) = &HFF
            intPointer = WriteRunLength(abytFile, intPointer + 2, abytPattern)

            ' Colours: 16 background and 16 sprite entries, 48 helipad ones, F2 palettes.
            For intIndex As Integer = 0 To 31
                abytFile(gacintLevelPaletteAddress(intLevel) + 2 + intIndex) = macbytColors((intLevel * 9 + intIndex) Mod macbytColors.Length)
            Next
            For intIndex As Integer = 0 To 15
                abytFile(gacintLevelHelipadPaletteAddress(intLevel) + 2 + intIndex) = macbytColors((intLevel + intIndex) Mod macbytColors.Length)
                abytFile(gacintLevelHelipadPaletteAddress(intLevel) + 21 + intIndex) = macbytColors((intLevel + intIndex + 16) Mod macbytColors.Length)
                abytFile(gacintLevelHelipadPaletteAddress(intLevel) + 40 + intIndex) = macbytColors((intLevel + intIndex + 32) Mod macbytColors.Length)
                If gacintLevelF2BGpaletteAddress(intLevel) <> 0 Then abytFile(gacintLevelF2BGpaletteAddress(intLevel) + 2 + intIndex) = macbytColors((intLevel + intIndex * 3) Mod macbytColors.Length)
                If gacintLevelF2SpritePaletteAddress(intLevel) <> 0 Then abytFile(gacintLevelF2SpritePaletteAddress(intLevel) + 2 + intIndex) = macbytColors((intLevel + intIndex * 5) Mod macbytColors.Length)
            Next
            abytFile(gacintLevelHelipadScreenAddress(intLevel)) = CByte(intLevel + 1)
            abytFile(gacintLevelHelipadScreenAddress(intLevel) + 1) = CByte(intScreens - 2)

            ' F2 patterns: destination index and length (big-endian), then the bytes.
            If gacintLevelF2LargeTileDefinitionAddress(intLevel) <> 0 Then
                abytFile(gacintLevelF2LargeTileDefinitionAddress(intLevel) + 5) = 64
                For intIndex As Integer = 0 To 63
                    abytFile(gacintLevelF2LargeTileDefinitionAddress(intLevel) + 6 + intIndex) = CByte(If(intIndex Mod 2 = 0, &HAA, &H55))
                Next
            End If

            ' Objects: a pointer a screen (file offset - &H10010), each list ended by &HEF. Level 1
            ' keeps screen 0 empty; level 3 has a special object (F1) on screen 2.
            intAddress = gacintLevelObjectDataHeaderAddress(intLevel)
            For intScreen As Integer = 0 To intScreens - 1
                If intLevel = 0 And intScreen = 0 Then Continue For
                WritePointer(abytFile, intLevel, intScreen, intAddress)
                If intLevel = 2 And intScreen = 2 Then intAddress = WriteObject(abytFile, intAddress, {&HF1, 30})
                intAddress = WriteObject(abytFile, intAddress, {CByte(60 + intScreen * 4), CByte(8 + intScreen * 9 + If(intScreen Mod 3 = 0, &H80, 0)), CByte(intScreen + intLevel * 16)})
                intAddress = WriteObject(abytFile, intAddress, {CByte(150 + intScreen), CByte(100 - intScreen * 5), CByte(&H80 + intScreen + intLevel)})
                abytFile(intAddress) = &HEF
                intAddress += 1
                ' Level 1's empty screen 0 points at the &HEF that ends screen 1.
                If intLevel = 0 And intScreen = 1 Then WritePointer(abytFile, 0, 0, intAddress - 1)
            Next
        Next

        Return abytFile
    End Function

    Private Sub WritePointer(ByVal pabytFile() As Byte, ByVal pintLevel As Integer, ByVal pintScreen As Integer, ByVal pintAddress As Integer)
        pabytFile(gacintLevelScreenHeaderStartAddress(pintLevel) + pintScreen * 2) = CByte((pintAddress - &H10010) And &HFF)
        pabytFile(gacintLevelScreenHeaderStartAddress(pintLevel) + pintScreen * 2 + 1) = CByte((pintAddress - &H10010) \ 256)
    End Sub

    Private Function WriteObject(ByVal pabytFile() As Byte, ByVal pintAddress As Integer, ByVal pabytObject() As Byte) As Integer
        pabytObject.CopyTo(pabytFile, pintAddress)
        Return pintAddress + pabytObject.Length
    End Function

    ''' <summary>
    ''' Writes literal blocks of at most 126 bytes (control byte &amp;H80 + count) and the &amp;HFF
    ''' that ends the stream; returns the address after it.
    ''' </summary>
    Private Function WriteRunLength(ByVal pabytFile() As Byte, ByVal pintAddress As Integer, ByVal pabytData() As Byte) As Integer
        For intStart As Integer = 0 To pabytData.Length - 1 Step 126
            Dim intCount As Integer = Math.Min(126, pabytData.Length - intStart)
            pabytFile(pintAddress) = CByte(&H80 + intCount)
            Array.Copy(pabytData, intStart, pabytFile, pintAddress + 1, intCount)
            pintAddress += intCount + 1
        Next
        pabytFile(pintAddress) = &HFF
        Return pintAddress + 1
    End Function

    Public Sub Main(ByVal pastrArgs() As String)
        File.WriteAllBytes(pastrArgs(0), Build())
    End Sub

End Module
