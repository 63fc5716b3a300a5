''' <summary>
''' Provides image helpers built on System.Drawing, plus a small 3D point class. Most resize
''' functions compute a target size and hand it to the Bitmap scaling constructor.
''' ResizeImagePixelated instead pads the image by one pixel and redraws it with nearest-neighbour
''' sampling to get hard edges. Encoding helpers save a bitmap into a MemoryStream to measure or
''' extract its bytes, and ByteArray2Image reverses that. Every function returning a Bitmap creates
''' a new one for the caller to dispose.
''' </summary>
Public Module modPicture

    Public Class clsPosition
        'This class is used to store a numeric position, and abstarct distance calculations

        Friend csngX As Single
        Friend csngY As Single
        Friend csngZ As Single

        Public Sub New(ByVal psngX As Single, ByVal psngY As Single, ByVal psngZ As Single)
            'Create a new position
            csngX = psngX
            csngY = psngY
            csngZ = psngZ
        End Sub

        ''' <summary>
        ''' Copies the three values, so later changes to ppos do not reach this position.
        ''' </summary>
        Public Sub New(ByVal ppos As clsPosition)
            'Create a new position referring to the value by another clsPosition object
            csngX = ppos.X
            csngY = ppos.Y
            csngZ = ppos.Z
        End Sub

        ''' <summary>
        ''' Read-only to outside code, but the Friend fields behind X, Y and Z can still be written
        ''' within the assembly.
        ''' </summary>
        Public ReadOnly Property X As Single
            Get
                Return csngX
            End Get
        End Property

        Public ReadOnly Property Y As Single
            Get
                Return csngY
            End Get
        End Property

        Public ReadOnly Property Z As Single
            Get
                Return csngZ
            End Get
        End Property

        ''' <summary>
        ''' Ignores Z and multiplies each axis difference by its scaling factor before squaring.
        ''' From (0,0) to (3,4) gives 5; with scaling (2,1,1) it gives sqrt(36+16), about 7.21.
        ''' </summary>
        Public Function Distance_2D(ByVal ppos As clsPosition, Optional ByVal pposScaling As clsPosition = Nothing) As Single
            'Return the distance from this position to another position.  Optional scaling is available
            'to take circular distances.

            If pposScaling Is Nothing Then
                pposScaling = New clsPosition(1, 1, 1)
            End If

            Return CSng(Math.Sqrt(Math.Pow((ppos.X - csngX) * pposScaling.X, 2) + Math.Pow((ppos.Y - csngY) * pposScaling.Y, 2)))

        End Function

        Public Function Distance_3D(ByVal ppos As clsPosition, Optional ByVal pposScaling As clsPosition = Nothing) As Single
            'Return the distance from this position to another position.  Optional scaling is available
            'to take circular distances.

            If pposScaling Is Nothing Then
                pposScaling = New clsPosition(1, 1, 1)
            End If

            ' Adds the Z difference to the 2D form: (0,0,0) to (1,2,2) gives 3.
            Return CSng(Math.Sqrt(Math.Pow((ppos.X - csngX) * pposScaling.X, 2) + Math.Pow((ppos.Y - csngY) * pposScaling.Y, 2) + Math.Pow((ppos.Z - csngZ) * pposScaling.Z, 2)))
        End Function

        ''' <summary>
        ''' Compares all three Single values exactly, with no tolerance; a Nothing argument throws.
        ''' </summary>
        Public Function Equals(ByVal ppos As clsPosition) As Boolean
            Return (ppos.X = csngX And ppos.Y = csngY And ppos.Z = csngZ)
        End Function
    End Class

    Public Function ResizeImage(ByVal pbmp As System.Drawing.Bitmap, ByVal psngScale As Single) As System.Drawing.Bitmap
        ' Convert.ToInt32 rounds halves to even: width 101 at scale 0.5 gives 50.5, which becomes
        ' 50. A size that rounds to 0 makes the Bitmap constructor throw.
        Return New System.Drawing.Bitmap(pbmp, Convert.ToInt32((pbmp.Width * psngScale)), Convert.ToInt32((pbmp.Height * psngScale)))
    End Function

    Public Function ResizeImage(ByVal pbmp As System.Drawing.Bitmap, ByVal pintNewWidth As Integer, ByVal pintNewHeight As Integer) As System.Drawing.Bitmap
        Return New System.Drawing.Bitmap(pbmp, pintNewWidth, pintNewHeight)
    End Function

    ''' <summary>
    ''' Makes the longer side pintNewMaxDimension: 800x600 with 200 gives height 200*600/800 = 150,
    ''' so 200x150. Square images take the width branch with ratio 1.
    ''' </summary>
    Public Function ResizeImageMax(ByVal pbmp As System.Drawing.Bitmap, ByVal pintNewMaxDimension As Integer, Optional ByVal pbolKeepAspectRatio As Boolean = True) As System.Drawing.Bitmap
        Dim sngWidth As Single, sngHeight As Single

        sngWidth = pintNewMaxDimension
        sngHeight = pintNewMaxDimension

        If pbmp.Width > pbmp.Height Then
            'Vary height
            If pbolKeepAspectRatio = True Then
                sngHeight = sngHeight * (pbmp.Height / pbmp.Width)
            End If
        Else
            'Vary width
            If pbolKeepAspectRatio = True Then
                sngWidth = sngWidth * (pbmp.Width / pbmp.Height)
            End If
        End If

        Return New System.Drawing.Bitmap(pbmp, CInt(sngWidth), CInt(sngHeight))
    End Function

    ''' <summary>
    ''' Makes the shorter side pintNewMinDimension, so the other side can exceed it: 800x600 with
    ''' 300 gives width 300*800/600 = 400, so 400x300.
    ''' </summary>
    Public Function ResizeImageMin(ByVal pbmp As System.Drawing.Bitmap, ByVal pintNewMinDimension As Integer, Optional ByVal pbolKeepAspectRatio As Boolean = True) As System.Drawing.Bitmap
        Dim sngWidth As Single, sngHeight As Single

        sngWidth = pintNewMinDimension
        sngHeight = pintNewMinDimension


        If pbmp.Width < pbmp.Height Then
            'Vary height
            If pbolKeepAspectRatio = True Then
                sngHeight = sngHeight * (pbmp.Height / pbmp.Width)
            End If
        Else
            'Vary width
            If pbolKeepAspectRatio = True Then
                sngWidth = sngWidth * (pbmp.Width / pbmp.Height)
            End If
        End If

        Return New System.Drawing.Bitmap(pbmp, CInt(sngWidth), CInt(sngHeight))
    End Function

    ''' <summary>
    ''' Copies the source one pixel right and down into a bitmap one pixel larger. The first row and
    ''' column are then repeated into the empty top row and left column. A 10x10 image at zoom 4
    ''' becomes 11x11, then a 44x44 output.
    ''' </summary>
    Public Function ResizeImagePixelated(ByVal pbmp As System.Drawing.Bitmap, ByVal psngZoom As Single) As System.Drawing.Bitmap
        'Expand to avoid sample omission
        Dim bmpPixelExpanded As New System.Drawing.Bitmap(pbmp.Width + 1, pbmp.Height + 1)
        Dim bmpNewImage As System.Drawing.Bitmap
        Dim rectDest As RectangleF, rectSource As RectangleF
        Dim gr As System.Drawing.Graphics

        'Expand source data to avoid subsampling errors
        Dim x As Integer, y As Integer

        For x = 0 To pbmp.Width - 1
            For y = 0 To pbmp.Height - 1
                bmpPixelExpanded.SetPixel(x + 1, y + 1, pbmp.GetPixel(x, y))
            Next y
        Next x

        For x = 1 To bmpPixelExpanded.Width - 1
            bmpPixelExpanded.SetPixel(x, 0, bmpPixelExpanded.GetPixel(x, 1))
        Next x

        For y = 1 To bmpPixelExpanded.Height - 1
            bmpPixelExpanded.SetPixel(0, y, bmpPixelExpanded.GetPixel(1, y))
        Next y

        bmpPixelExpanded.SetPixel(0, 0, bmpPixelExpanded.GetPixel(1, 1))

        bmpNewImage = New System.Drawing.Bitmap(Convert.ToInt32(bmpPixelExpanded.Width * psngZoom), Convert.ToInt32(bmpPixelExpanded.Height * psngZoom))

        rectSource = New Rectangle(0, 0, bmpPixelExpanded.Width, bmpPixelExpanded.Height)

        ' The expanded image is drawn at zoom size, offset up-left by zoom/2+1 pixels (3 at zoom
        ' 4).
        rectDest = New RectangleF(-((psngZoom / 2) + 1), -((psngZoom / 2) + 1), (bmpPixelExpanded.Width * psngZoom), (bmpPixelExpanded.Height * psngZoom))


        ' Nearest-neighbour sampling keeps each source pixel a solid block. The padded bitmap is
        ' disposed here, and only the new image leaves.
        gr = Graphics.FromImage(bmpNewImage)
        gr.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.NearestNeighbor
        gr.DrawImage(bmpPixelExpanded, rectDest, rectSource, System.Drawing.GraphicsUnit.Pixel)
        gr.Dispose()
        bmpPixelExpanded.Dispose()

        Return bmpNewImage
    End Function

    ''' <summary>
    ''' The new bitmap takes prectDest's size, and prectSource is scaled into prectDest inside it. A
    ''' non-zero prectDest X or Y therefore leaves an empty margin and cuts off the far edge.
    ''' </summary>
    Public Function ImageSubset(ByVal pbmpSource As System.Drawing.Bitmap, ByVal prectDest As Rectangle, ByVal prectSource As Rectangle) As System.Drawing.Bitmap
        'Return a continuous subset of another image

        Dim bmpDest As New System.Drawing.Bitmap(prectDest.Width, prectDest.Height)
        Dim gr As System.Drawing.Graphics

        gr = Graphics.FromImage(bmpDest)
        gr.DrawImage(pbmpSource, prectDest, prectSource, GraphicsUnit.Pixel)
        gr.Dispose()

        Return bmpDest
    End Function

    ''' <summary>
    ''' Returns the encoded byte count, which depends on the format (JPEG unless given) and its
    ''' default settings.
    ''' </summary>
    Public Function GetImageFileSize(ByVal pbmp As System.Drawing.Bitmap, Optional ByVal pimgFormat As System.Drawing.Imaging.ImageFormat = Nothing) As Long
        'Return the file size of an image
        Dim objSysIOStream As System.IO.MemoryStream 'Pointer to current BMP

        If pimgFormat Is Nothing Then pimgFormat = System.Drawing.Imaging.ImageFormat.Jpeg

        objSysIOStream = New System.IO.MemoryStream()

        pbmp.Save(objSysIOStream, pimgFormat)
        Return objSysIOStream.Length

    End Function

    ''' <summary>
    ''' ToArray copies the bytes out before the Finally block disposes the stream.
    ''' </summary>
    Public Function Image2ByteArray(ByVal pbmp As System.Drawing.Bitmap, Optional ByVal pimgFormat As System.Drawing.Imaging.ImageFormat = Nothing) As Byte()
        Dim objSysIOStream As System.IO.MemoryStream 'Pointer to current BMP

        If pimgFormat Is Nothing Then pimgFormat = System.Drawing.Imaging.ImageFormat.Bmp

        objSysIOStream = New System.IO.MemoryStream()

        Try
            pbmp.Save(objSysIOStream, pimgFormat)
            Image2ByteArray = objSysIOStream.ToArray()
        Finally
            If Not objSysIOStream Is Nothing Then objSysIOStream.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' The read-only stream over abyt stays open, which Image.FromStream needs while the image is
    ''' used; data that is not an image throws.
    ''' </summary>
    Public Function ByteArray2Image(ByVal abyt As Byte()) As System.Drawing.Bitmap

        Dim bmp As Bitmap

        bmp = System.Drawing.Image.FromStream(New System.IO.MemoryStream(abyt, False))

        Return bmp
    End Function

    ''' <summary>
    ''' Works on a clone with the same size and pixel format, so the argument is unchanged despite
    ''' ByRef. SetPixel throws on indexed formats.
    ''' </summary>
    Public Function ImageToGrayScale(ByRef pbmp As System.Drawing.Bitmap) As System.Drawing.Bitmap
        'Convert an image to grayscale
        Dim bmp As System.Drawing.Bitmap
        Dim rect As Rectangle
        Dim x As Integer, y As Integer

        rect = New Rectangle(0, 0, pbmp.Width, pbmp.Height)

        bmp = pbmp.Clone(rect, pbmp.PixelFormat)


        For x = 0 To bmp.Width - 1
            For y = 0 To bmp.Height - 1
                bmp.SetPixel(x, y, ColortoGrayScale(bmp.GetPixel(x, y)))
            Next y
        Next x

        Return bmp
    End Function

    ''' <summary>
    ''' Averages R, G and B with rounding: 10+20+31 = 61, and 61/3 is about 20.3, giving 20. UInt16
    ''' holds the largest total, 765. Alpha is forced to 255.
    ''' </summary>
    Public Function ColortoGrayScale(ByVal pColor As System.Drawing.Color) As System.Drawing.Color
        Dim intColorTotal As UInt16

        intColorTotal = pColor.R
        intColorTotal = intColorTotal + pColor.G
        intColorTotal = intColorTotal + pColor.B
        intColorTotal = CUShort(intColorTotal / 3)

        Return Color.FromArgb(255, intColorTotal, intColorTotal, intColorTotal)
    End Function

    ''' <summary>
    ''' &amp;H12AB34 gives R 18, G 171 and B 52; the masked values are exact multiples of 65536 and
    ''' 256, so nothing is rounded.
    ''' </summary>
    Public Sub ConvertToRGB(ByVal Color As Long, ByRef R As Integer, ByRef G As Integer, ByRef B As Integer)

        ' Converts and returns a single integer value representing
        ' a colour into its separate R, G, & B components.  The
        ' integer value (Colour) can be expressed in the form of &HRRGGBB.

        R = (Color And &HFF0000) / 65536
        G = (Color And &HFF00&) / 256
        B = (Color And &HFF&)

    End Sub

    ''' <summary>
    ''' Quality runs 0 to 100 for JPEG. GetEncoder returns Nothing when no codec matches pFormat.
    ''' </summary>
    Public Sub SaveImageAs(ByRef pbmp As System.Drawing.Bitmap, ByVal pstrFilename As String, ByVal pintQualityLevel As Integer, ByVal pFormat As System.Drawing.Imaging.ImageFormat)
        'Save the bitmap under pstrFilename, applying the quality level setting

        Dim objImgCodecInfo As System.Drawing.Imaging.ImageCodecInfo
        Dim objEncoder As System.Drawing.Imaging.Encoder
        Dim objEncoderParameter As System.Drawing.Imaging.EncoderParameter
        Dim objEncoderParameters As System.Drawing.Imaging.EncoderParameters


        objImgCodecInfo = GetEncoder(pFormat)
        objEncoder = System.Drawing.Imaging.Encoder.Quality
        objEncoderParameters = New System.Drawing.Imaging.EncoderParameters(1)

        objEncoderParameter = New System.Drawing.Imaging.EncoderParameter(objEncoder, pintQualityLevel)
        objEncoderParameters.Param(0) = objEncoderParameter

        pbmp.Save(pstrFilename, objImgCodecInfo, objEncoderParameters)

    End Sub

    ''' <summary>
    ''' Returns the first codec from GetImageDecoders whose FormatID equals the format's Guid, or
    ''' Nothing.
    ''' </summary>
    Private Function GetEncoder(ByVal format As System.Drawing.Imaging.ImageFormat) As System.Drawing.Imaging.ImageCodecInfo

        Dim codecs() As System.Drawing.Imaging.ImageCodecInfo = System.Drawing.Imaging.ImageCodecInfo.GetImageDecoders()

        Dim codec As System.Drawing.Imaging.ImageCodecInfo
        For Each codec In codecs
            If codec.FormatID = format.Guid Then
                Return codec
            End If
        Next codec
        Return Nothing

    End Function

End Module
