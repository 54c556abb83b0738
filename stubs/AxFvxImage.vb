''' <summary>
''' Stand-in for the capture board SDK's image control: it holds the 8-bit frame that the board
''' writes and that the display and file controls read.
''' </summary>
Namespace AxFVXCOMIMAGELib
    Public Class AxFvxImage
        Inherits StandInControl

        ' Row by row, ImageWidth bytes a row.
        Friend Pixels() As Byte = {}

        Public ReadOnly Property ImageWidth As Integer
        Public ReadOnly Property ImageHeight As Integer

        ''' <summary>The image object that the other controls take.</summary>
        Public Function GetOcx() As AxFvxImage
            Return Me
        End Function

        ' The frame is kept while the size stays the same.
        Friend Sub SetSize(ByVal intWidth As Integer, ByVal intHeight As Integer)
            If intWidth = ImageWidth And intHeight = ImageHeight Then Return
            _ImageWidth = intWidth
            _ImageHeight = intHeight
            Pixels = New Byte(intWidth * intHeight - 1) {}
        End Sub

        ''' <summary>The frame as an 8-bit greyscale bitmap; Nothing before any frame exists.</summary>
        Friend Function ToBitmap() As Bitmap
            If Pixels.Length = 0 Then Return Nothing

            Dim i_bmpImage As New Bitmap(ImageWidth, ImageHeight, Imaging.PixelFormat.Format8bppIndexed)
            Dim i_palGrey As Imaging.ColorPalette = i_bmpImage.Palette
            For i_intLevel As Integer = 0 To 255
                i_palGrey.Entries(i_intLevel) = Color.FromArgb(i_intLevel, i_intLevel, i_intLevel)
            Next
            i_bmpImage.Palette = i_palGrey

            Dim i_bmdData As Imaging.BitmapData = i_bmpImage.LockBits(New Rectangle(0, 0, ImageWidth, ImageHeight), Imaging.ImageLockMode.WriteOnly, i_bmpImage.PixelFormat)
            For i_intRow As Integer = 0 To ImageHeight - 1
                Runtime.InteropServices.Marshal.Copy(Pixels, i_intRow * ImageWidth, IntPtr.Add(i_bmdData.Scan0, i_intRow * i_bmdData.Stride), ImageWidth)
            Next
            i_bmpImage.UnlockBits(i_bmdData)
            Return i_bmpImage
        End Function
    End Class
End Namespace
