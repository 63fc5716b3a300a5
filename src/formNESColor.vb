''' <summary>
''' A modal picker that shows the 64 NES palette entries as clickable swatches, each built at load
''' time and coloured through NEStoRGB. A click stores the index as pending in bytColor and previews
''' it in picSelection. Only OK copies it to the public bytNESColor, which the caller reads after
''' closing; otherwise it stays &amp;HFF.
''' </summary>
Public Class formNESColor

    Public bytNESColor As Byte = &HFF
    Dim bytColor As Byte = &HFF
    Private WithEvents pic As PictureBox

    Public FormLeft As Integer

    Private Sub formNESColor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Top = (Screen.PrimaryScreen.Bounds.Height - Height) / 2
        Left = FormLeft - (Width / 2)

        Me.Width = 1386 : Me.Height = 661
        tlpMain.Width = 1248 : tlpMain.Height = 343
        grpSelection.Width = 126 : grpSelection.Height = 141
        grpSelection.Left = 315 : grpSelection.Top = 434
        btnOK.Left = 794 : btnOK.Top = 461

        For i As Integer = 0 To 63
            pic = New PictureBox
            ' The index is encoded as two hex digits (index 26 gives "pic1A"), which pic_Click
            ' parses back.
            pic.Name = "pic" & Hex(i).PadLeft(2, "0")
            pic.Margin = New Padding(8, 8, 8, 8)
            pic.Dock = DockStyle.Fill
            pic.BackColor = NEStoRGB(i)

            AddHandler pic.Click, AddressOf pic_Click

            tlpMain.Controls.Add(pic)
        Next
    End Sub

    Private Sub pic_Click(sender As Object, e As EventArgs)
        ' The last two name characters are read back as hex: "pic1A" gives "&H1A", which is 26.
        ColorSelect(CByte("&H" & Strings.Right(sender.name, 2)))
    End Sub

    Private Sub ColorSelect(pbytNESColor As Byte)
        picSelection.BackColor = NEStoRGB(pbytNESColor)
        bytColor = pbytNESColor
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        bytNESColor = bytColor
        Close()
    End Sub
End Class
