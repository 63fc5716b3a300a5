' Connects the level editor form's mouse, keyboard and menu input to per-level tile, object and
' pattern table arrays, and converts those arrays to and from the ROM bytes in mabytFileData. The
' Tag of picSelected ("TILE,n" or "OBJECT,n") decides whether a level click or arrow key paints a
' tile or moves object n. gintLevel picks the level being edited, and every edit sets mbolNotSaved
' so that closing asks first. The Build routines fill maLevelData, gaObjects and both pattern
' table arrays from the file bytes, and PackContiguousLevelDatatoROM writes the tile grid back
' into them.
Imports System.IO

Partial Public Class formMain
    Inherits System.Windows.Forms.Form


#Region "Form"

    ''' <summary>
    ''' Initialize runs before OpenROM, so the form is set up before any ROM data is loaded into it.
    ''' </summary>
    Private Sub formMain_Load(sender As Object, e As EventArgs) Handles Me.Load
        Initialize()
        OpenROM()
    End Sub

    Private Sub formMain_MouseWheel(sender As Object, e As MouseEventArgs) Handles Me.MouseWheel

        ' Each wheel event scrolls 256 pixels whatever the size of Delta, and the result is
        ' clamped to the scroll range. For example, at Value 100, scrolling up gives Max(-156, 0),
        ' which is 0.
        If e.Delta < 0 Then
            'scroll down
            pnlLevel.AutoScrollPosition = New Point(pnlLevel.AutoScrollPosition.X, Math.Min(pnlLevel.VerticalScroll.Maximum, pnlLevel.VerticalScroll.Value + 256))
        Else
            pnlLevel.AutoScrollPosition = New Point(pnlLevel.AutoScrollPosition.X, Math.Max(pnlLevel.VerticalScroll.Value - 256, pnlLevel.VerticalScroll.Minimum))
        End If


    End Sub

    Private Sub formMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Answering No cancels the close. Yes, or no pending changes, lets the form close.
        If mbolNotSaved Then
            Dim ret As MsgBoxResult = MsgBox("The ROM file may have changed but has not been saved.  Are you sure you want to quit?", MsgBoxStyle.YesNo)
            If ret = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' Shift+Left/Up/Right/Down are mapped to plain arrows that move 8 units instead of 1.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        ' factor is the step size used by the arrow-move branch. Only the four Shift+arrow
        ' combinations are remapped, so Ctrl+Shift+S still reaches its own branch.
        Dim key As Keys = keyData, factor As Integer = 1
        Dim parts() As String
        If key = (Keys.Shift Or Keys.Left) Then
            key = Keys.Left : factor = 8
        ElseIf key = (Keys.Shift Or Keys.Up) Then
            key = Keys.Up : factor = 8
        ElseIf key = (Keys.Shift Or Keys.Right) Then
            key = Keys.Right : factor = 8
        ElseIf key = (Keys.Shift Or Keys.Down) Then
            key = Keys.Down : factor = 8
        End If

        ' The base handler still runs afterwards for every key.
        If key = (Keys.Control Or Keys.O) Then
            OpenROM()
        ElseIf key = (Keys.Control Or Keys.S) Then
            SaveROM()
        ElseIf key = (Keys.Control Or Keys.Shift Or Keys.S) Then
            SaveROMAs()
        ElseIf key = Keys.Left Or key = Keys.Up Or key = Keys.Right Or key = Keys.Down Then
            ' Arrow keys move something only when an object is selected and has an image. In that
            ' case parts(1) is its index in the current level's LevelObjects.
            parts = Split(CStr(picSelected.Tag), ",")
            If Not picSelected.Image Is Nothing Then
                If parts(0) = "OBJECT" Then
                    mbolNotSaved = True
                    Dim lngTile As Integer
                    ' The object's tile index comes from X in units of 8 per tile and Y in 32
                    ' pixels per row, with 16 tiles per row. For example, X=20 and Y=70 give 2 +
                    ' 2*16 = 34, and that tile is passed to LoadLevel before the object moves.
                    lngTile = CInt(Int(gaObjects(gintLevel).LevelObjects(CInt(parts(1))).X / 8))
                    lngTile = CInt(lngTile + Int(gaObjects(gintLevel).LevelObjects(CInt(parts(1))).Y / 32) * 16)
                    LoadLevel(lngTile)
                    'verify if the level has space for the object to be moved to
                    If key = Keys.Left Then
                        ' Left lowers X but not below 0. Each move is applied only if
                        ' isPlacementOK accepts the new position; otherwise the object stays put.
                        If isPlacementOK(Math.Max(0, gaObjects(gintLevel).LevelObjects(CInt(parts(1))).X - factor), gaObjects(gintLevel).LevelObjects(CInt(parts(1))).Y) Then
                            gaObjects(gintLevel).LevelObjects(CInt(parts(1))).X = Math.Max(0, gaObjects(gintLevel).LevelObjects(CInt(parts(1))).X - factor)
                        End If
                    ElseIf key = Keys.Up Then
                        ' Y counts upward from the bottom of the level, so Up raises Y, capped at
                        ' picLevel.Height. If the first target is refused, a spot 17 further on is
                        ' tried.
                        If isPlacementOK(gaObjects(gintLevel).LevelObjects(CInt(parts(1))).X, Math.Min(picLevel.Height, gaObjects(gintLevel).LevelObjects(CInt(parts(1))).Y + factor)) Then
                            gaObjects(gintLevel).LevelObjects(CInt(parts(1))).Y = Math.Min(picLevel.Height, gaObjects(gintLevel).LevelObjects(CInt(parts(1))).Y + factor)
                        ElseIf isPlacementOK(gaObjects(gintLevel).LevelObjects(CInt(parts(1))).X, Math.Min(picLevel.Height, gaObjects(gintLevel).LevelObjects(CInt(parts(1))).Y + factor + 17)) Then
                            gaObjects(gintLevel).LevelObjects(CInt(parts(1))).Y = Math.Min(picLevel.Height, gaObjects(gintLevel).LevelObjects(CInt(parts(1))).Y + factor + 17)
                        End If
                    ElseIf key = Keys.Right Then
                        ' X is in 4-pixel units, so 127 is the last unit of a 512-pixel (16 tiles
                        ' × 32) row.
                        If isPlacementOK(Math.Min(127, gaObjects(gintLevel).LevelObjects(CInt(parts(1))).X + factor), gaObjects(gintLevel).LevelObjects(CInt(parts(1))).Y) Then
                            gaObjects(gintLevel).LevelObjects(CInt(parts(1))).X = Math.Min(127, gaObjects(gintLevel).LevelObjects(CInt(parts(1))).X + factor)
                        End If
                    ElseIf key = Keys.Down Then
                        ' Down lowers Y, clamped at 0, with the same 17-unit fallback as Up.
                        If isPlacementOK(gaObjects(gintLevel).LevelObjects(CInt(parts(1))).X, Math.Max(0, gaObjects(gintLevel).LevelObjects(CInt(parts(1))).Y - factor)) Then
                            gaObjects(gintLevel).LevelObjects(CInt(parts(1))).Y = Math.Max(0, gaObjects(gintLevel).LevelObjects(CInt(parts(1))).Y - factor)
                        ElseIf isPlacementOK(gaObjects(gintLevel).LevelObjects(CInt(parts(1))).X, Math.Max(0, gaObjects(gintLevel).LevelObjects(CInt(parts(1))).Y - factor - 17)) Then
                            gaObjects(gintLevel).LevelObjects(CInt(parts(1))).Y = Math.Max(0, gaObjects(gintLevel).LevelObjects(CInt(parts(1))).Y - factor - 17)
                        End If
                    End If

                    'update everything   
                    lblObjectX.Text = Hex(gaObjects(gintLevel).LevelObjects(CInt(parts(1))).X)
                    lblObjectY.Text = Hex(gaObjects(gintLevel).LevelObjects(CInt(parts(1))).Y)
                    ' lblOddY appears only while Y is odd. For example, Y=&H231 shows it and &H230
                    ' hides it.
                    lblOddY.Visible = gaObjects(gintLevel).LevelObjects(CInt(parts(1))).Y Mod 2 <> 0
                    lblSpawnsAtBottom.Visible = gaObjects(gintLevel).LevelObjects(CInt(parts(1))).SpawnAtBottom
                    ' LoadObjectsToLevel redraws the objects at their new coordinates.
                    LoadObjectsToLevel()
                End If
            End If
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function


#End Region

#Region "Level"
    Private Sub picLevel_MouseDown(sender As Object, e As MouseEventArgs) Handles picLevel.MouseDown
        Dim parts() As String, lngButtonX, lngButtonY As Integer, intTile As Byte

        ' lngButtonX and lngButtonY are the 32-pixel grid cell under the pointer.
        lngButtonX = CInt(Int(e.X / 32))
        lngButtonY = CInt(Int(e.Y / 32))
        If e.Button = Windows.Forms.MouseButtons.Left Then
            mbolNotSaved = True

            parts = Split(CStr(picSelected.Tag), ",")
            If Not picSelected.Image Is Nothing Then
                ' The comparisons are strict, so a click on pixel row or column 0 is ignored.
                If e.X < picLevel.Width And e.Y < picLevel.Height And e.X > 0 And e.Y > 0 Then
                    If parts(0) = "TILE" Then
                        ' Level rows are stored bottom row first, 16 tiles per row. If picLevel
                        ' were 384 high (12 rows), a click in cell (2,0) would write index
                        ' (12-0-1)*16+2 = 178.
                        maLevelData(gintLevel).LevelData(CInt((Int(picLevel.Height / 32) - lngButtonY - 1) * 16 + lngButtonX)) = CByte(parts(1)) 'Replace old tile with new tile
                        LoadLevel(CInt((Int(picLevel.Height / 32) - lngButtonY - 1) * 16 + lngButtonX))
                        LoadObjectsToLevel()
                    ElseIf parts(0) = "OBJECT" Then
                        With gaObjects(gintLevel)
                            ' Objects take X as pixels divided by 4 and Y as pixels measured up
                            ' from the bottom. This matches the units that the arrow-key moves
                            ' use.
                            If isPlacementOK(CInt(Int(e.X / 4)), picLevel.Height - e.Y) Then
                                Dim lngTile As Integer
                                lngTile = CInt(Int(.LevelObjects(CInt(parts(1))).X / 8))
                                lngTile = CInt(lngTile + Int(.LevelObjects(CInt(parts(1))).Y / 32) * 16)
                                ' The tile under the old position is passed to LoadLevel before
                                ' the coordinates change, and the tile under the new one
                                ' afterwards.
                                LoadLevel(lngTile)

                                .LevelObjects(CInt(parts(1))).X = CInt(Int(e.X / 4))
                                .LevelObjects(CInt(parts(1))).Y = picLevel.Height - e.Y

                                lngTile = CInt(Int(.LevelObjects(CInt(parts(1))).X / 8))
                                lngTile = CInt(lngTile + Int(.LevelObjects(CInt(parts(1))).Y / 32) * 16)
                                LoadLevel(lngTile)
                                LoadObjectsToLevel()

                                lblObjectX.Text = Hex(gaObjects(gintLevel).LevelObjects(CInt(parts(1))).X)
                                lblObjectY.Text = Hex(gaObjects(gintLevel).LevelObjects(CInt(parts(1))).Y)
                                lblOddY.Visible = gaObjects(gintLevel).LevelObjects(CInt(parts(1))).Y Mod 2 <> 0
                                lblSpawnsAtBottom.Visible = gaObjects(gintLevel).LevelObjects(CInt(parts(1))).SpawnAtBottom
                            End If
                        End With
                    End If
                End If
            End If

            ' This is set on every left click, even with nothing selected. MouseMove reads it to
            ' keep painting while the button is held.
            mbolMouseDown = True
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            If e.X < picLevel.Width And e.Y < picLevel.Height And e.X > 0 And e.Y > 0 Then
                ' A right click picks up the tile under the pointer. It converts the tile number
                ' to sheet coordinates, 8 per row, and replays a left click on picTile. Tile 42
                ' becomes row 5, column 2, which is the click (64, 160).
                intTile = maLevelData(gintLevel).LevelData(CInt((Int(picLevel.Height / 32) - lngButtonY - 1) * 16 + lngButtonX))
                lngButtonY = CInt(Int(intTile / 8))
                lngButtonX = intTile - lngButtonY * 8
                picTile_MouseDown(Nothing, New MouseEventArgs(MouseButtons.Left, 1, lngButtonX * 32, lngButtonY * 32, 0))
            End If

        End If


    End Sub

    Private Sub picLevel_MouseUp(sender As Object, e As MouseEventArgs) Handles picLevel.MouseUp
        mbolMouseDown = False
    End Sub

    ''' <summary>
    ''' These hold the last grid cell seen by MouseMove, so a drag paints once per cell entered
    ''' rather than on every pixel.
    ''' </summary>
    Private mintMouseX, mintMouseY As Integer


    Private Sub picLevel_MouseMove(sender As Object, e As MouseEventArgs) Handles picLevel.MouseMove
        ' Only tile selections are painted while dragging; a held-down object selection is not
        ' re-placed on each move.
        If Int(e.X / 32) <> mintMouseX Or Int(e.Y / 32) <> mintMouseY Then
            If mbolMouseDown Then
                If Strings.Left(CStr(picSelected.Tag), 4) = "TILE" Then
                    picLevel_MouseDown(sender, e)
                End If

            End If
        End If

        ' The cell is recorded on every move, whether or not anything was painted.
        mintMouseX = CInt(Int(e.X / 32))
        mintMouseY = CInt(Int(e.Y / 32))
    End Sub

    ''' <summary>
    ''' The tile sheet is 8 tiles of 32 pixels across, so the click (96, 64) picks tile 19.
    ''' </summary>
    Private Sub picTile_MouseDown(sender As Object, e As MouseEventArgs) Handles picTile.MouseDown
        Dim intTile As Integer = CInt(Int(e.X / 32) + Int(e.Y / 32) * 8)

        ' The chosen 32×32 cell of the tile sheet is copied into picSelected at (0,0).
        picSelected.Image = ImageSubset(CType(picTile.Image, Bitmap), New Rectangle(0, 0, 32, 32), New Rectangle((intTile Mod 8) * 32, CInt(Int(intTile / 8)) * 32, 32, 32))
        ' The "TILE,n" format is split on the comma by the level handlers.
        picSelected.Tag = "TILE," & intTile
    End Sub

#End Region


#Region "Object"

    Private Sub picObject_MouseMove(sender As Object, e As MouseEventArgs) Handles picObject.MouseMove
        ' The object list has the same 8-per-row, 32-pixel layout as the tile sheet.
        Dim intObject As Integer = CInt(Int(e.X / 32) + Int(e.Y / 32) * 8)
        Try
            ' The tooltip is set only when its text differs from the current one. Hovering past
            ' the last object raises an index error that the Catch ignores, so the previous text
            ' stays.
            If tip.GetToolTip(picObject) <> "ID:" & Hex(gaObjects(gintLevel).LevelObjects(intObject).ObjectValue) & ",X:" & Hex(gaObjects(gintLevel).LevelObjects(intObject).X) & ",Y:" & Hex(gaObjects(gintLevel).LevelObjects(intObject).Y) & ",Spawn:" & IIf(gaObjects(gintLevel).LevelObjects(intObject).SpawnAtBottom, "Bottom", "Top") Then
                tip.SetToolTip(picObject, "ID:" & Hex(gaObjects(gintLevel).LevelObjects(intObject).ObjectValue) & ",X:" & Hex(gaObjects(gintLevel).LevelObjects(intObject).X) & ",Y:" & Hex(gaObjects(gintLevel).LevelObjects(intObject).Y) & ",Spawn:" & IIf(gaObjects(gintLevel).LevelObjects(intObject).SpawnAtBottom, "Bottom", "Top"))
            End If
        Catch ex As Exception
            'Doesn't matter
        End Try


    End Sub

    ''' <summary>
    ''' The list draws the objects 8 to a row, 32 pixels each. A left click selects the object for
    ''' moving, a right click edits it in formObject; a click past the last object does nothing.
    ''' </summary>
    Private Sub picObject_MouseDown(sender As Object, e As MouseEventArgs) Handles picObject.MouseDown
        Dim intObject As Integer = CInt(Int(e.X / 32) + Int(e.Y / 32) * 8)
        Dim frm As formObject

        If intObject > UBound(gaObjects(gintLevel).LevelObjects) Then Exit Sub

        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' This remembers the object's cell in the object strip; it is also the source
            ' rectangle for picSelected.
            mrectLastObjectSelected = New Rectangle((intObject Mod 8) * 32, CInt(Int(intObject / 8)) * 32, 32, 32)
            picSelected.Image = ImageSubset(CType(picObject.Image, Bitmap), New Rectangle(0, 0, 32, 32), mrectLastObjectSelected)
            picSelected.Tag = "OBJECT," & intObject
            ' The redraw happens after Tag is set, so it sees the new selection.
            LoadObjectsToLevel()

            lblObjectX.Text = Hex(gaObjects(gintLevel).LevelObjects(intObject).X)
            lblObjectY.Text = Hex(gaObjects(gintLevel).LevelObjects(intObject).Y)
            lblOddY.Visible = gaObjects(gintLevel).LevelObjects(intObject).Y Mod 2 <> 0
            lblSpawnsAtBottom.Visible = gaObjects(gintLevel).LevelObjects(intObject).SpawnAtBottom
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            ' The dialog is modal and placed with its left edge at the horizontal middle of this
            ' form.
            frm = New formObject
            frm.intObjectIndex = intObject
            frm.FormLeft = Me.Left + (Me.Width / 2)
            frm.FormTop = Me.Top
            frm.ShowDialog()

            ' formObject has already written the spawn choice; a picked row also gives a new value.
            If frm.bmpObject IsNot Nothing Then gaObjects(gintLevel).LevelObjects(intObject).ObjectValue = frm.intObjectValue
            ' The dialog is disposed only after its results have been read.
            frm.Dispose()
            ' The ROM is marked unsaved even when the dialog changed nothing. The whole level is
            ' then redrawn.
            mbolNotSaved = True
            LoadLevel()
            LoadObjectsToLevel()
        End If
    End Sub
#End Region

#Region "Menu"
    Private Sub tsmFileOpen_Click(sender As Object, e As EventArgs) Handles tsmFileOpen.Click
        OpenROM()
    End Sub

    Private Sub tsmFileSave_Click(sender As Object, e As EventArgs) Handles tsmFileSave.Click
        SaveROM()
    End Sub

    Private Sub tsmFileSaveas_Click(sender As Object, e As EventArgs) Handles tsmFileSaveas.Click
        SaveROMAs()
    End Sub

    Private Sub tsmHelp_Click(sender As Object, e As EventArgs) Handles tsmHelp.Click
        Dim strFilename As String

        strFilename = "Help.htm"
        ' Need to save the resource to a file
        Dim strPath As String = Path.Combine(Path.GetTempPath(), "Jackal Level Editor")

        If Not Directory.Exists(strPath) Then
            Directory.CreateDirectory(strPath)
        End If
        modPicture.SaveImageAs(My.Resources.LE, Path.Combine(strPath, "LE.jpg"), 100, Imaging.ImageFormat.Jpeg)
        File.WriteAllText(Path.Combine(strPath, strFilename), My.Resources.Help)

        ' Open the Help. Mono does not hand a document to the desktop's opener, so there it is
        ' given to xdg-open directly.
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            ' The path is quoted so that a temp path containing spaces reaches xdg-open as one
            ' argument.
            System.Diagnostics.Process.Start("xdg-open", """" & Path.Combine(strPath, strFilename) & """")
        Else
            System.Diagnostics.Process.Start(Path.Combine(strPath, strFilename))
        End If
    End Sub


    Private Sub chkGridLines_CheckedChanged(sender As Object, e As EventArgs) Handles chkGridLines.CheckedChanged
        ' The checked level radio button is found, and radLevel_Changed is rerun with its index 0
        ' to 5 to redraw with or without grid lines.
        If radLevel1.Checked Then
            radLevel_Changed(0)
        End If
        If radLevel2.Checked Then
            radLevel_Changed(1)
        End If
        If radLevel3.Checked Then
            radLevel_Changed(2)
        End If
        If radLevel4.Checked Then
            radLevel_Changed(3)
        End If
        If radLevel5.Checked Then
            radLevel_Changed(4)
        End If
        If radLevel6.Checked Then
            radLevel_Changed(5)
        End If
    End Sub

    Private Sub chkGrayLines_CheckedChanged(sender As Object, e As EventArgs) Handles chkGrayLines.CheckedChanged
        ' A gray-lines change needs only a redraw of the current level and its objects.
        LoadLevel()
        LoadObjectsToLevel()
    End Sub


#End Region

    ''' <summary>
    ''' Each level's tiles sit in 128-byte pages, 12 pages or 14 for the last level, stored in
    ''' descending ROM order. Page p is read from the header address minus p*128. With header H,
    ''' page 0 (H..H+127) fills offsets 0-127 and page 1 (H-128..H-1) fills 128-255. Each page holds
    ''' 8 rows of 16 tiles.
    ''' </summary>
    Private Sub BuildContiguousLevelData()
        Dim intLastPage As Integer, lngLevelTileOffset As Long

        For lngLevel As Integer = 0 To 5
            lngLevelTileOffset = 0
            intLastPage = CInt(IIf(lngLevel = 5, 13, 11))
            For Page As Integer = 0 To intLastPage
                For lngIndex As Integer = gacintLevelLargeTileDataHeaderAddress(lngLevel) To gacintLevelLargeTileDataHeaderAddress(lngLevel) + 127
                    maLevelData(lngLevel).LevelData(CInt(lngLevelTileOffset)) = mabytFileData(lngIndex - Page * 128)
                    lngLevelTileOffset = lngLevelTileOffset + 1
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Uses exactly the same address mapping as BuildContiguousLevelData but copies the other way.
    ''' A build followed by a pack therefore leaves mabytFileData as it was.
    ''' </summary>
    Private Sub PackContiguousLevelDatatoROM()
        Dim intLastPage As Integer, lngLevelTileOffset As Long

        For lngLevel As Integer = 0 To 5
            lngLevelTileOffset = 0
            intLastPage = CInt(IIf(lngLevel = 5, 13, 11))
            For Page As Integer = 0 To intLastPage
                For lngIndex As Integer = gacintLevelLargeTileDataHeaderAddress(lngLevel) To gacintLevelLargeTileDataHeaderAddress(lngLevel) + 127
                    mabytFileData(lngIndex - Page * 128) = maLevelData(lngLevel).LevelData(CInt(lngLevelTileOffset))
                    lngLevelTileOffset = lngLevelTileOffset + 1
                Next
            Next
        Next
    End Sub

    Private Sub BuildObjectData()
        ' intLastScreen is raised to 13 for the last level and is not reset, which holds only
        ' because level 6 comes last.
        Dim intLastScreen As Integer = 11, lngObjectIndex, intNewObject, intScreenY As Integer


        For lngLevel As Integer = 0 To 5
            If lngLevel = 5 Then intLastScreen = 13
            intScreenY = 0
            For intScreen As Integer = 0 To intLastScreen
                ' Each screen header entry is a little-endian 16-bit pointer, converted to a file
                ' offset by adding &H10010. The entries for a screen run until a &HEF byte.
                lngObjectIndex = mabytFileData(gacintLevelScreenHeaderStartAddress(lngLevel) + intScreen * 2) + mabytFileData(gacintLevelScreenHeaderStartAddress(lngLevel) + (intScreen * 2 + 1)) * 256 + &H10010
                Do Until mabytFileData(lngObjectIndex) = &HEF
                    If isSpecialObject(mabytFileData(lngObjectIndex)) Then
                        'An object like the flying snake
                        intNewObject = AutoRedim(gaObjects(lngLevel).LevelObjects)
                        ' Special objects use 2 bytes, the value then Y, and are given X=0.
                        gaObjects(lngLevel).LevelObjects(intNewObject).Y = intScreenY + mabytFileData(lngObjectIndex + 1)
                        gaObjects(lngLevel).LevelObjects(intNewObject).X = 0
                        gaObjects(lngLevel).LevelObjects(intNewObject).ObjectValue = mabytFileData(lngObjectIndex)
                        lngObjectIndex += 2
                    Else
                        'A normal object
                        intNewObject = AutoRedim(gaObjects(lngLevel).LevelObjects)
                        ' Normal objects use 3 bytes: Y, X, then the value. Y is offset by 256 per
                        ' screen, so Y byte &H30 on screen 2 becomes &H230.
                        gaObjects(lngLevel).LevelObjects(intNewObject).Y = intScreenY + mabytFileData(lngObjectIndex)
                        gaObjects(lngLevel).LevelObjects(intNewObject).X = mabytFileData(lngObjectIndex + 1)
                        gaObjects(lngLevel).LevelObjects(intNewObject).ObjectValue = mabytFileData(lngObjectIndex + 2)
                        ' Bit 7 of the X byte flags bottom spawning and is stripped, so byte &H85
                        ' gives X=5 with SpawnAtBottom set.
                        If gaObjects(lngLevel).LevelObjects(intNewObject).X >= &H80 Then
                            gaObjects(lngLevel).LevelObjects(intNewObject).X -= &H80
                            gaObjects(lngLevel).LevelObjects(intNewObject).SpawnAtBottom = True
                        End If
                        lngObjectIndex += 3
                    End If
                Loop
                ' Screens are 256 units tall, matching one 128-byte tile page of 8 rows of 32
                ' pixels.
                intScreenY += &H100
            Next
        Next

    End Sub
    Private Sub BuildPatternTables()
        Dim lngNewOffset As Long, intAddress As Integer, byt As Byte, abytCompressedData() As Byte, llngOffset As Long

        'save the pattern table data
        For lngLevel As Integer = 0 To 5
            ' The level's pattern list is made of 3-byte entries (bank, then a little-endian
            ' address) ending in &HFF.
            lngNewOffset = gacintLevelPatternTableAddress(lngLevel)
            Dim datacollection As New List(Of Byte)
            While mabytFileData(CInt(lngNewOffset)) <> &HFF
                byt = mabytFileData(CInt(lngNewOffset))
                intAddress = mabytFileData(CInt(lngNewOffset + 1)) + mabytFileData(CInt(lngNewOffset + 2)) * 256
                lngNewOffset += 3
                ' The address is mapped into the file from bank and address. Bank 2 with address
                ' &H9000 gives &H1000 + &H8000 + 16 = &H9010.
                llngOffset = (intAddress - &H8000) + 16384 * byt + 16
                ReDim abytCompressedData(CInt(UBound(mabytFileData) - llngOffset))
                ' Everything from two bytes past that offset to the end of the file is handed to
                ' DecompressKonamiRLE, and its output is appended in list order.
                System.Array.Copy(mabytFileData, llngOffset + 2, abytCompressedData, 0, UBound(mabytFileData) + 1 - (llngOffset + 2))
                datacollection.AddRange(DecompressKonamiRLE(abytCompressedData))

            End While
            maPatternTable(lngLevel).PatternTableData = datacollection.ToArray
            ' The F2 table starts as a separate copy, so the overlay written by
            ' BuildF2PatternTables leaves the plain table unchanged.
            maF2PatternTable(lngLevel).PatternTableData = DirectCast(maPatternTable(lngLevel).PatternTableData.Clone(), Byte())


        Next
        BuildF2PatternTables()

    End Sub

    Private Sub BuildF2PatternTables()
        Dim llngAddress, llngIndex, llngLength As Long
        'This is the actual pattern table associated with the pattern
        For lngLevel As Integer = 0 To 5
            ' A zero address means the level has no F2 overlay, so its copy stays identical to the
            ' plain table.
            If gacintLevelF2LargeTileDefinitionAddress(lngLevel) <> 0 Then

                ' The definition block holds a big-endian destination at bytes 0-1 and a
                ' big-endian length at bytes 4-5, with data from byte 6. Bytes &H01,&H20 and
                ' &H00,&H40 copy 64 bytes to positions &H120 through &H15F.
                llngAddress = mabytFileData(gacintLevelF2LargeTileDefinitionAddress(lngLevel)) * 256 + mabytFileData(gacintLevelF2LargeTileDefinitionAddress(lngLevel) + 1)
                llngLength = mabytFileData(gacintLevelF2LargeTileDefinitionAddress(lngLevel) + 4) * 256 + mabytFileData(gacintLevelF2LargeTileDefinitionAddress(lngLevel) + 5)
                llngIndex = gacintLevelF2LargeTileDefinitionAddress(lngLevel) + 6
                For lngLengthIndex As Long = 1 To llngLength
                    maF2PatternTable(lngLevel).PatternTableData(CInt(llngAddress)) = mabytFileData(CInt(llngIndex))
                    llngAddress += 1
                    llngIndex += 1
                Next
            End If
        Next
    End Sub


End Class
