''' <summary>
''' Stand-in for the capture board SDK's file access control: it saves the image as an 8-bit
''' greyscale Windows bitmap.
''' </summary>
Namespace AxFVXCOMFILEACCESSLib
    Public Class AxFvxFileAccess
        Inherits StandInControl

        ' The code GetErrReport gives after a save that failed.
        Private Const ERR_SAVE As Integer = 7001

        Private m_intErr As Integer

        Public Property FilePath As String = ""

        Public Sub SaveBitmap(ByVal image As AxFVXCOMIMAGELib.AxFvxImage)
            Try
                Using i_bmpImage As Bitmap = image.ToBitmap()
                    i_bmpImage.Save(FilePath, Imaging.ImageFormat.Bmp)
                End Using
            Catch
                m_intErr = ERR_SAVE
                Throw
            End Try
        End Sub

        Public Sub GetErrReport(ByRef intErr As Integer)
            intErr = m_intErr
        End Sub
    End Class
End Namespace
