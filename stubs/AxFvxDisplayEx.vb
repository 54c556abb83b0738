''' <summary>
''' Stand-in for the capture board SDK's display control: it paints the last drawn image scaled by
''' Magnification and, with the A-scope on, the intensity profile of the image's middle row over it.
''' </summary>
Namespace AxFVXCOMDISPLAYEXLib
    Public Class AxFvxDisplayEx
        Inherits StandInControl

        Private m_bmpFrame As Bitmap
        Private m_bytProfile() As Byte
        Private m_dblMagnification As Double = 1.0
        Private m_enmAScopeMode As FVXCOMDISPLAYEXLib.DISPLAYEX_ASCOPE_MODE

        Public Sub New()
            Visible = True
            DoubleBuffered = True
        End Sub

        Public Property Magnification As Double
            Get
                Return m_dblMagnification
            End Get
            Set(ByVal value As Double)
                m_dblMagnification = value
                Invalidate()
            End Set
        End Property

        Public Property AScopeMode As FVXCOMDISPLAYEXLib.DISPLAYEX_ASCOPE_MODE
            Get
                Return m_enmAScopeMode
            End Get
            Set(ByVal value As FVXCOMDISPLAYEXLib.DISPLAYEX_ASCOPE_MODE)
                m_enmAScopeMode = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Starts a new, empty display; it holds no frame until the next DrawImage.</summary>
        Public Sub CreateDisplay()
            If m_bmpFrame IsNot Nothing Then m_bmpFrame.Dispose()
            m_bmpFrame = Nothing
            Invalidate()
        End Sub

        Public Sub DrawImage(ByVal image As AxFVXCOMIMAGELib.AxFvxImage)
            CreateDisplay()
            m_bmpFrame = image.ToBitmap()
            If m_bmpFrame IsNot Nothing Then
                m_bytProfile = New Byte(image.ImageWidth - 1) {}
                Array.Copy(image.Pixels, (image.ImageHeight \ 2) * image.ImageWidth, m_bytProfile, 0, image.ImageWidth)
            End If
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If m_bmpFrame Is Nothing Then Return

            Dim i_sngHeight As Single = CSng(m_bmpFrame.Height * m_dblMagnification)
            e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
            e.Graphics.PixelOffsetMode = Drawing2D.PixelOffsetMode.Half
            e.Graphics.DrawImage(m_bmpFrame, 0, 0, CSng(m_bmpFrame.Width * m_dblMagnification), i_sngHeight)

            If m_enmAScopeMode = FVXCOMDISPLAYEXLib.DISPLAYEX_ASCOPE_MODE.DISPLAYEX_ASCOPE_ON And m_bytProfile.Length > 1 Then
                Dim i_ptsProfile(m_bytProfile.Length - 1) As PointF
                For i_intCol As Integer = 0 To m_bytProfile.Length - 1
                    i_ptsProfile(i_intCol) = New PointF(CSng((i_intCol + 0.5) * m_dblMagnification), i_sngHeight * (255 - m_bytProfile(i_intCol)) / 255)
                Next
                e.Graphics.DrawLines(Pens.Lime, i_ptsProfile)
            End If
        End Sub
    End Class
End Namespace

Namespace FVXCOMDISPLAYEXLib
    Public Enum DISPLAYEX_ASCOPE_MODE
        DISPLAYEX_ASCOPE_OFF = 0
        DISPLAYEX_ASCOPE_ON = 1
    End Enum
End Namespace
