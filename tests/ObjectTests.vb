''' <summary>
''' Tests object selection, moving, editing and saving on level 1, using clicks on the object list
''' and map plus reflected key presses. Map coordinates are object units: X is 4 pixels per unit,
''' and Y counts pixels up from the bottom of picLevel. Described reduces the object array to sorted
''' text, so saved and reloaded lists compare without regard to order. Modal dialogs are answered by
''' handlers armed before the click that opens them.
''' </summary>
Public Class ObjectTests

    Private Sub PressKey(ByVal frm As formMain, ByVal pKey As Keys)
        ' An empty Message is passed, so only the key data reaches ProcessCmdKey.
        CallMethod(frm, "ProcessCmdKey", New Message(), pKey)
    End Sub

    ''' <summary>Left click on object pintObject in the list (8 a row), then on the map at (X units, Y).</summary>
    Private Sub MoveObject(ByVal frm As formMain, ByVal pintObject As Integer, ByVal pintX As Integer, ByVal pintY As Integer)
        Click(frm.picObject, (pintObject Mod 8) * 32 + 5, (pintObject \ 8) * 32 + 5)
        ' For example, (50, 900) clicks pixel (200, Height − 900).
        Click(frm.picLevel, pintX * 4, frm.picLevel.Height - pintY)
    End Sub

    ''' <summary>Answers formObject: spawn at the bottom, and the sheet's row pintRow.</summary>
    Private Function EditObject(ByVal pintRow As Integer) As Action(Of Form)
        Return Sub(dlg)
                   CType(dlg, formObject).radSpawnBottom.Checked = True
                   ' The click hits the first column of the dialog's sheet, 5 pixels inside row
                   ' pintRow.
                   Click(CType(dlg, formObject).picObject, 5, pintRow * 32 + 5)
               End Sub
    End Function

    Private Function Described(ByVal paObjects() As ObjectStruct) As List(Of String)
        Dim lst As New List(Of String)
        For Each obj As ObjectStruct In paObjects
            lst.Add(obj.Y & "," & obj.X & "," & obj.ObjectValue & "," & obj.SpawnAtBottom)
        Next
        ' Sorting removes any dependence on the order of objects in the array.
        lst.Sort()
        Return lst
    End Function

    <Fact>
    Public Sub SelectingAnObjectFillsTheLabelsAndTag()
        WithEditor(NewImage(), Sub(frm)
            ' Object 1 of level 1: screen 1, Y byte 151, X byte 95.
            Click(frm.picObject, 32 + 5, 5)
            Assert.Equal("OBJECT,1", frm.picSelected.Tag)
            Assert.Equal("5F", frm.lblObjectX.Text)
            ' Screen 1 × 256 + 151 = 407, shown in hex as 197. X 95 shows as 5F.
            Assert.Equal("197", frm.lblObjectY.Text)
            Assert.True(frm.lblOddY.Visible)
            Assert.NotNull(frm.picSelected.Image)
            Assert.Equal(New Rectangle(32, 0, 32, 32), GetField(Of Rectangle)(frm, "mrectLastObjectSelected"))
            ' Cell 1's left edge pixel is expected to be red.
            Assert.Equal(Color.Red.ToArgb(), Pixel(frm.picObject, 32, 16))

            ' Level 1 has 22 objects: a click on cell 22 selects nothing.
            Click(frm.picObject, 6 * 32 + 5, 2 * 32 + 5)
            Assert.Equal("OBJECT,1", frm.picSelected.Tag)
        End Sub)
    End Sub

    <Fact>
    Public Sub ClicksAndArrowKeysMoveTheObjectWhereItMayStand()
        WithEditor(NewImage(), Sub(frm)
            MoveObject(frm, 0, 50, 900)
            Assert.Equal(50, gaObjects(0).LevelObjects(0).X)
            Assert.Equal(900, gaObjects(0).LevelObjects(0).Y)

            ' Refused: below Y 256 on level 1, and the strip at the top of a screen.
            Click(frm.picLevel, 30 * 4, frm.picLevel.Height - 100)
            ' Y = 2 × 256 + 245 = 757, which is 245 pixels into screen 2.
            Click(frm.picLevel, 30 * 4, frm.picLevel.Height - (2 * 256 + 245))
            Assert.Equal(50, gaObjects(0).LevelObjects(0).X)
            Assert.Equal(900, gaObjects(0).LevelObjects(0).Y)

            PressKey(frm, Keys.Right)
            PressKey(frm, Keys.Shift Or Keys.Up)
            Assert.Equal(51, gaObjects(0).LevelObjects(0).X)
            ' Right adds 1 to X, and Shift+Up adds 8 to Y, giving 908, which is 38C in hex.
            Assert.Equal(908, gaObjects(0).LevelObjects(0).Y)
            Assert.Equal("38C", frm.lblObjectY.Text)
        End Sub)
    End Sub

    <Fact>
    Public Sub EditingAnObjectChangesItsValueAndSpawn()
        WithEditor(NewImage(), Sub(frm)
            WhenDialog(EditObject(5))
            ' Cell 2 is right-clicked, which opens formObject; the armed handler answers it.
            Click(frm.picObject, 2 * 32 + 5, 5, MouseButtons.Right)
            Assert.Equal(5, gaObjects(0).LevelObjects(2).ObjectValue)
            Assert.True(gaObjects(0).LevelObjects(2).SpawnAtBottom)
        End Sub)
    End Sub

    <Fact>
    Public Sub MovedAndEditedObjectsAreReadBackAfterSaving()
        Dim strPath As String = NewImage()
        Dim lstExpected As List(Of String)
        WithEditor(strPath, Sub(frm)
            ' Objects 20 and 21 are the top screen's: it is left empty.
            MoveObject(frm, 20, 40, 5 * 256 + 100)
            MoveObject(frm, 21, 60, 5 * 256 + 120)
            WhenDialog(EditObject(9))
            ' Cell 4 + 2 × 8 = 20 is the object just moved, so it gets value 9 and spawns at the
            ' bottom.
            Click(frm.picObject, 4 * 32 + 5, 2 * 32 + 5, MouseButtons.Right)
            lstExpected = Described(gaObjects(0).LevelObjects)
            frm.tsmFileSave.PerformClick()
        End Sub)

        WithEditor(strPath, Sub(frm)
            Assert.Equal(lstExpected, Described(gaObjects(0).LevelObjects))
            ' Object 20 now has Y 5 × 256 + 100 = 1380 and X 40.
            Assert.Contains("1380,40,9,True", lstExpected)
        End Sub)
    End Sub
End Class
