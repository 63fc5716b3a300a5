''' <summary>
''' Holds shared address tables, the current level number and object list, and the helpers that read
''' and write this data. Those helpers are a growable-array helper, a run-length compressor with its
''' matching decompressor, a palette-index-to-RGB lookup, and plain structures for level, pattern,
''' palette, helipad and object data. The compressor writes exactly the stream the decompressor
''' reads. Each block starts with a control byte whose high bit marks a literal block (set) or a run
''' (clear), whose low seven bits give the count, and a single &amp;HFF byte ends the stream.
''' </summary>
Public Module modGlobals

    ''' <summary>
    ''' Every table in this block has six entries, so any index used to read one of them must lie
    ''' between 0 and 5.
    ''' </summary>
    Public gacintLevelLargeTileDataHeaderAddress() As Integer = {&H105A5, &H11278, &H145A5, &H11F8F, &H12C40, &H15500}
    Public gacintLevelObjectDataHeaderAddress() As Integer = {&H1861C, &H18969, &H1908C, &H1A179, &H1AA84, &H1B154}
    Public gacintLevelScreenHeaderStartAddress() As Integer = {&H18604, &H18951, &H19074, &H1A161, &H1AA6C, &H1B138}
    Public gacintLevelPatternTableAddress() As Integer = {&H1C499, &H1C4A9, &H1C4B9, &H1C4C6, &H1C4D6, &H1C4E6}
    Public gacintLevelLargeTileDefinitionAddress() As Integer = {&H10625, &H112F8, &H14625, &H1200F, &H12CC0, &H15580}
    ''' <summary>
    ''' Unlike the tables around it, this one and the two F2 palette tables below hold 0 in some of
    ''' their six slots rather than an address.
    ''' </summary>
    Public gacintLevelF2LargeTileDefinitionAddress() As Integer = {0, 0, &HAB97, 0, &HAEBE, &HB4EC}
    Public gacintLevelLargeTileOffsetAddress() As Integer = {&H1CFFE, &H1CFFF, &H1D000, &H1D001, &H1D002, &H1D003}
    ''' <summary>
    ''' This table holds counts, not addresses.
    ''' </summary>
    Public gacintLevelTileCount() As Integer = {101, 121, 124, 115, 123, 134}
    Public gacintLevelPaletteAddress() As Integer = {&H1D63C, &H1D65F, &H1D682, &H1D6A5, &H1D6C8, &H1D6EB}
    Public gacintLevelLargeTilePaletteAddress() As Integer = {&H10C85, &H11988, &H14DF5, &H1263F, &H13370, &H15DF0}
    Public gacintLevelHelipadPaletteAddress() As Integer = {&H1D70E, &H1D747, &H1D780, &H1D7B9, &H1D7F2, &H1D82B}
    Public gacintLevelHelipadPaletteHACKEDAddress() As Integer = {&H1D70E, &H1D723, &H1D738, &H1D74D, &H1D762, &H1D777}
    Public gacintLevelF2BGpaletteAddress() As Integer = {0, 0, &H1D877, 0, &H1D88A, &H1D8AD}
    Public gacintLevelF2SpritePaletteAddress() As Integer = {&H1D864, 0, 0, 0, &H1D89A, 0}
    Public gacintLevelHelipadScreenAddress() As Integer = {&H1DE2B, &H1DE2D, &H1DE2F, &H1DE31, &H1DE33, &H1DE35}
    Public gaObjects() As LevelObjectStruct
    Public gcclrObjectBackground = Color.FromArgb(255, 255, 174, 201)
    Public gintLevel As Integer

    ''' <summary>
    ''' Grows the array by one slot, keeps the existing contents, and returns the index of the new
    ''' last slot. A Nothing array becomes one element and 0 is returned. A three-element array
    ''' (UBound 2) is resized to Arr(3), giving four elements, and 3 is returned.
    ''' </summary>
    Public Function AutoRedim(Of T)(ByRef Arr() As T) As Integer
        Dim length As Integer
        If Arr Is Nothing Then
            length = 0
        Else
            length = UBound(Arr) + 1
        End If
        ReDim Preserve Arr(length)
        Return length
    End Function

    Public Function DecompressKonamiRLE(ByVal pabytCompressed() As Byte) As List(Of Byte)

        Dim llngPointer As Long = 0
        Dim blnCopy As Boolean
        Dim llngDecompressSize As Long
        Dim lintIndex As Integer
        Dim lbytDecompressed As New List(Of Byte)

        ' The input must contain the &HFF end marker. Without it the pointer runs past the array
        ' and the indexing throws. An empty array throws on the first read.
        Do Until pabytCompressed(llngPointer) = &HFF

            ' Control byte &H82 gives copy = True and count 2, so the next two bytes are copied as
            ' they are. Control byte &H03 gives count 3, so the single following byte is repeated
            ' three times. For example, 03 41 82 10 20 FF decodes to 41 41 41 10 20.
            blnCopy = (128 And pabytCompressed(llngPointer)) = 128
            llngDecompressSize = 127 And pabytCompressed(llngPointer)
            llngPointer += 1

            For lintIndex = 1 To llngDecompressSize

                lbytDecompressed.Add(pabytCompressed(llngPointer))
                ' In a literal block the pointer moves past each copied byte. In a run it stays on
                ' the one repeated byte.
                If blnCopy Then llngPointer += 1

            Next

            ' Steps past the run's single data byte. This also happens for a run count of 0, so a
            ' 00 control byte still consumes one data byte.
            If Not blnCopy Then llngPointer += 1

        Loop

        DecompressKonamiRLE = lbytDecompressed

    End Function

    ''' <summary>
    ''' Produces the stream the decompressor above expects. For 05 05 05 05 07, the four 05s become
    ''' the run 04 05 and the lone 07 becomes the literal 81 07, giving 04 05 81 07 FF. An empty
    ''' list still passes once through the loop body, adds nothing there, and returns just FF.
    ''' </summary>
    Public Function CompressKonamiRLE(ByVal plbytUnCompressed As List(Of Byte)) As List(Of Byte)

        Dim llngPointer As Long = 0
        Dim llngBlockLength As Long
        Dim llngSeriesStartPointer As Long
        Dim lbytByteToRepeat As Byte
        Dim lintIndex As Integer

        CompressKonamiRLE = New List(Of Byte)

        Do

            'Look for a series (3 or greater) of the same byte
            If llngPointer < plbytUnCompressed.Count() Then

                ' Only three or more equal bytes are packed as a run. Two bytes of output then
                ' replace at least three; a tail shorter than three goes out as a literal block.
                If llngPointer + 2 < plbytUnCompressed.Count() AndAlso (plbytUnCompressed(llngPointer) = plbytUnCompressed(llngPointer + 1) And plbytUnCompressed(llngPointer) = plbytUnCompressed(llngPointer + 2)) Then

                    lbytByteToRepeat = plbytUnCompressed(llngPointer)
                    llngBlockLength = 0

                    ' A run is capped at 127 so its count fits in seven bits with the high bit
                    ' clear. A longer series is split, and the next pass sees the remaining equal
                    ' bytes and starts another run.
                    Do While llngPointer < plbytUnCompressed.Count() AndAlso plbytUnCompressed(llngPointer) = lbytByteToRepeat And llngBlockLength < 127

                        llngPointer += 1
                        llngBlockLength += 1

                    Loop

                    ' The count goes out with the high bit clear, which the decompressor reads as
                    ' a run.
                    CompressKonamiRLE.Add(CByte(llngBlockLength))
                    CompressKonamiRLE.Add(lbytByteToRepeat)

                Else

                    ' Because a literal block only stops in front of four equal bytes, a series of
                    ' exactly three equal bytes inside mixed data stays literal. When a block does
                    ' stop in front of four or more, the next pass packs them as a run.
                    llngBlockLength = 0
                    llngSeriesStartPointer = llngPointer

                    ' The literal block ends where four equal bytes begin, at the end of the data, or
                    ' after 126 bytes (127 would give control byte &HFF, which ends the stream).
                    Do While llngSeriesStartPointer < plbytUnCompressed.Count() AndAlso (llngSeriesStartPointer + 3 >= plbytUnCompressed.Count() OrElse _
                                (plbytUnCompressed(llngSeriesStartPointer) <> plbytUnCompressed(llngSeriesStartPointer + 1) Or _
                                plbytUnCompressed(llngSeriesStartPointer) <> plbytUnCompressed(llngSeriesStartPointer + 2) Or _
                                plbytUnCompressed(llngSeriesStartPointer) <> plbytUnCompressed(llngSeriesStartPointer + 3))) And _
                                llngBlockLength < 126

                        llngSeriesStartPointer += 1
                        llngBlockLength += 1

                    Loop

                    ' Setting &H80 marks the block as literal. The low bits hold at most 126, so
                    ' this byte is at most &HFE.
                    CompressKonamiRLE.Add(CByte(&H80 Or llngBlockLength))

                    For lintIndex = llngPointer To llngSeriesStartPointer - 1

                        CompressKonamiRLE.Add(plbytUnCompressed(lintIndex))

                    Next

                    ' The next pass starts at the first byte the literal block did not take.
                    llngPointer = llngSeriesStartPointer

                End If

            End If

        Loop While llngPointer < plbytUnCompressed.Count()

        ' The terminator is always appended, even when no blocks were written.
        CompressKonamiRLE.Add(&HFF)

    End Function

    ''' <summary>
    ''' Maps a palette index from 0 to 63 to a fixed RGB triple, several of which are black. Any
    ''' index from 64 to 255 also falls through to black.
    ''' </summary>
    Public Function NEStoRGB(ByVal pbytNES As Byte) As Color

        Dim lsingPaletteRGB(2) As Byte


        Select Case pbytNES

            Case 0

                lsingPaletteRGB = {124, 124, 124}

            Case 1

                lsingPaletteRGB = {0, 0, 252}

            Case 2

                lsingPaletteRGB = {0, 0, 188}

            Case 3

                lsingPaletteRGB = {68, 40, 188}

            Case 4

                lsingPaletteRGB = {148, 0, 132}

            Case 5

                lsingPaletteRGB = {168, 0, 32}

            Case 6

                lsingPaletteRGB = {168, 16, 0}

            Case 7

                lsingPaletteRGB = {136, 20, 0}

            Case 8

                lsingPaletteRGB = {80, 48, 0}

            Case 9

                lsingPaletteRGB = {0, 120, 0}

            Case 10

                lsingPaletteRGB = {0, 104, 0}

            Case 11

                lsingPaletteRGB = {0, 88, 0}

            Case 12

                lsingPaletteRGB = {0, 64, 88}

            Case 13

                lsingPaletteRGB = {0, 0, 0}

            Case 14

                lsingPaletteRGB = {0, 0, 0}

            Case 15

                lsingPaletteRGB = {0, 0, 0}

            Case 16

                lsingPaletteRGB = {188, 188, 188}

            Case 17

                lsingPaletteRGB = {0, 120, 248}

            Case 18

                lsingPaletteRGB = {0, 88, 248}

            Case 19

                lsingPaletteRGB = {104, 68, 252}

            Case 20

                lsingPaletteRGB = {216, 0, 204}

            Case 21

                lsingPaletteRGB = {228, 0, 88}

            Case 22

                lsingPaletteRGB = {248, 56, 0}

            Case 23

                lsingPaletteRGB = {228, 92, 16}

            Case 24

                lsingPaletteRGB = {172, 124, 0}

            Case 25

                lsingPaletteRGB = {0, 184, 0}

            Case 26

                lsingPaletteRGB = {0, 168, 0}

            Case 27

                lsingPaletteRGB = {0, 168, 68}

            Case 28

                lsingPaletteRGB = {0, 136, 136}

            Case 29

                lsingPaletteRGB = {0, 0, 0}

            Case 30

                lsingPaletteRGB = {0, 0, 0}

            Case 31

                lsingPaletteRGB = {0, 0, 0}

            Case 32

                lsingPaletteRGB = {248, 248, 248}

            Case 33

                lsingPaletteRGB = {60, 188, 252}

            Case 34

                lsingPaletteRGB = {104, 136, 252}

            Case 35

                lsingPaletteRGB = {152, 120, 248}

            Case 36

                lsingPaletteRGB = {248, 120, 248}

            Case 37

                lsingPaletteRGB = {248, 88, 152}

            Case 38

                lsingPaletteRGB = {248, 120, 88}

            Case 39

                lsingPaletteRGB = {252, 160, 68}

            Case 40

                lsingPaletteRGB = {248, 184, 0}

            Case 41

                lsingPaletteRGB = {184, 248, 24}

            Case 42

                lsingPaletteRGB = {88, 216, 84}

            Case 43

                lsingPaletteRGB = {88, 248, 152}

            Case 44

                lsingPaletteRGB = {0, 232, 216}

            Case 45

                lsingPaletteRGB = {120, 120, 120}

            Case 46

                lsingPaletteRGB = {0, 0, 0}

            Case 47

                lsingPaletteRGB = {0, 0, 0}

            Case 48

                lsingPaletteRGB = {252, 252, 252}

            Case 49

                lsingPaletteRGB = {164, 228, 252}

            Case 50

                lsingPaletteRGB = {184, 184, 248}

            Case 51

                lsingPaletteRGB = {216, 184, 248}

            Case 52

                lsingPaletteRGB = {248, 184, 248}

            Case 53

                lsingPaletteRGB = {248, 164, 192}

            Case 54

                lsingPaletteRGB = {240, 208, 176}

            Case 55

                lsingPaletteRGB = {252, 224, 168}

            Case 56

                lsingPaletteRGB = {248, 216, 120}

            Case 57

                lsingPaletteRGB = {216, 248, 120}

            Case 58

                lsingPaletteRGB = {184, 248, 184}

            Case 59

                lsingPaletteRGB = {184, 248, 216}

            Case 60

                lsingPaletteRGB = {0, 252, 252}

            Case 61

                lsingPaletteRGB = {248, 216, 248}

            Case 62

                lsingPaletteRGB = {0, 0, 0}

            Case 63

                lsingPaletteRGB = {0, 0, 0}

            Case Else

                lsingPaletteRGB = {0, 0, 0}

        End Select

        ' Alpha is always 255, so every returned color is fully opaque.
        NEStoRGB = Color.FromArgb(255, lsingPaletteRGB(0), lsingPaletteRGB(1), lsingPaletteRGB(2))


    End Function

    Public Structure LevelStruct

        Dim LevelData() As Byte

    End Structure

    Public Structure PatternTableStruct

        Dim PatternTableData() As Byte

    End Structure

    Public Structure PaletteStruct

        Dim PaletteData() As Byte

    End Structure

    Public Structure F2PaletteStruct

        Dim BGPaletteData() As Byte
        Dim SpritePaletteData() As Byte

    End Structure

    ''' <summary>
    ''' Carries raw palette bytes together with two single-byte screen values, StartScreen and
    ''' EndScreen.
    ''' </summary>
    Public Structure HelipadStruct

        Dim PaletteData() As Byte
        Dim StartScreen As Byte
        Dim EndScreen As Byte

    End Structure

    ''' <summary>
    ''' Y and X are Integers, and ObjectValue is a single byte. SpawnAtBottom is stored per object
    ''' alongside them.
    ''' </summary>
    Public Structure ObjectStruct

        Dim Y As Integer
        Dim X As Integer
        Dim ObjectValue As Byte
        Dim SpawnAtBottom As Boolean

    End Structure

    ''' <summary>
    ''' Pairs a display name with an integer object value.
    ''' </summary>
    Public Structure ConversionTableStruct

        Dim Name As String
        Dim ObjectValue As Integer

    End Structure

    ''' <summary>
    ''' Groups three separately sized arrays: the objects, a name/value conversion table and a list
    ''' of points. Nothing in this structure ties their lengths together.
    ''' </summary>
    Public Structure LevelObjectStruct

        Dim LevelObjects() As ObjectStruct
        Dim ConversionTable() As ConversionTableStruct
        Dim Offset() As Point

    End Structure

End Module
