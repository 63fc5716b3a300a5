''' <summary>
''' A modal picker that lets the user choose one object tile for the current level gintLevel. Level
''' 0 to 4 each have their own sheet, and any other value uses the sixth. Clicking a 32-pixel row
''' crops that tile into bmpObject, takes intObjectValue from ConversionTable at that row index,
''' then closes, and the caller reads both fields. The spawn radio buttons write SpawnAtBottom
''' straight into the shared gaObjects entry at intObjectIndex. That change persists even if no tile
''' is picked, so intObjectIndex must be set before showing the form.
''' </summary>
Public Class formObject
    Public bmpObject As Bitmap
    Public intObjectIndex As Integer
    Public intObjectValue As Integer

    Public FormLeft As Integer
    Public FormTop As Integer

    Private Sub formObject_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Height = Screen.PrimaryScreen.Bounds.Height
        Left = FormLeft - (Width / 2)
        Top = 0

        picObject.Width = 32

        Select Case gintLevel
            Case 0
                picObject.Image = My.Resources.Objects_Level1
            Case 1
                picObject.Image = My.Resources.Objects_Level2
            Case 2
                picObject.Image = My.Resources.Objects_Level3
            Case 3
                picObject.Image = My.Resources.Objects_Level4
            Case 4
                picObject.Image = My.Resources.Objects_Level5
            Case Else
                picObject.Image = My.Resources.Objects_Level6
        End Select

        ' Matching the image height keeps every 32-pixel row clickable.
        picObject.Height = picObject.Image.Height

        If gaObjects(gintLevel).LevelObjects(intObjectIndex).SpawnAtBottom Then
            ' Setting Checked fires the CheckedChanged handlers, which write the same value back.
            radSpawnBottom.Checked = True
        Else
            radSpawnTop.Checked = True
        End If
    End Sub

    Private Sub formObject_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' The handlers produce bmpObject before calling Close, so it exists before this image is
        ' disposed.
        picObject.Image.Dispose()
    End Sub

    Private Sub picObject_MouseDown(sender As Object, e As MouseEventArgs) Handles picObject.MouseDown
        Dim intRow As Integer

        ' For example, y = 70 gives 70/32 = 2.1875, which Int truncates to row 2, covering pixels
        ' 64 to 95.
        intRow = Int(e.Y / 32)

        bmpObject = ImageSubset(picObject.Image, New Rectangle(New Point(0, 0), New Point(32, 32)), New Rectangle(0, intRow * 32, 32, 32))

        intObjectValue = gaObjects(gintLevel).ConversionTable(intRow).ObjectValue

        Me.Close()
    End Sub

    Private Sub radSpawnTop_CheckedChanged(sender As Object, e As EventArgs) Handles radSpawnTop.CheckedChanged
        ' Both handlers store radSpawnBottom.Checked, so the value is right whichever button
        ' raises its event first.
        gaObjects(gintLevel).LevelObjects(intObjectIndex).SpawnAtBottom = radSpawnBottom.Checked
    End Sub

    Private Sub radSpawnBottom_CheckedChanged(sender As Object, e As EventArgs) Handles radSpawnBottom.CheckedChanged
        gaObjects(gintLevel).LevelObjects(intObjectIndex).SpawnAtBottom = radSpawnBottom.Checked
    End Sub

    Private Sub picObject_MouseMove(sender As Object, e As MouseEventArgs) Handles picObject.MouseMove
        Dim intRow As Integer = Int(e.Y / 32)

        ' The tooltip is reset only when the hovered row's name differs, not on every mouse move.
        If tip.GetToolTip(picObject) <> gaObjects(gintLevel).ConversionTable(intRow).Name Then tip.SetToolTip(picObject, gaObjects(gintLevel).ConversionTable(intRow).Name)
    End Sub
End Class
