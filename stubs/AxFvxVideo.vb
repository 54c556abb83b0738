''' <summary>
''' Stand-in for the capture board SDK's video control (no SDK, no COM and no board here). OpenDevice
''' reads the plain-text configuration file that VideoConfFile names, one Key=Value a line (see the
''' sample *.cfg files), and GrabSync computes each frame from the board's settings. A call that
''' fails throws and records its code for GetErrReport.
''' </summary>
Namespace AxFVXCOMVIDEOLib
    Public Class AxFvxVideo
        Inherits StandInControl

        ' Video ports per capture type 1 to 8; the channels are the capture number times the ports.
        Private Shared ReadOnly m_intPorts() As Integer = {0, 4, 2, 2, 1, 4, 4, 2, 1}
        Private Shared ReadOnly m_strKeys() As String = {"CaptureType", "CaptureNum", "Width", "Height", "Trigger", "VideoOffset", "ExposureTime", "BinarizeThreshold"}

        Private m_dicConf As Dictionary(Of String, Integer)
        Private m_intChannel As Integer
        Private m_intBinarizeMode As Integer
        Private m_intFrame As Integer
        Private m_intErr As Integer

        Public Property VideoConfFile As String = ""

        Public Sub OpenDevice()
            If m_dicConf IsNot Nothing Then Throw Fail(6021)
            If VideoConfFile = "" Then Throw Fail(6081)
            If Not IO.File.Exists(VideoConfFile) Then Throw Fail(6080)

            Dim i_dicConf As New Dictionary(Of String, Integer)
            For Each i_strLine As String In IO.File.ReadAllLines(VideoConfFile)
                Dim i_strPair() As String = i_strLine.Split("="c)
                Dim i_intValue As Integer
                If i_strPair.Length = 2 AndAlso Integer.TryParse(i_strPair(1).Trim(), i_intValue) Then
                    i_dicConf(i_strPair(0).Trim()) = i_intValue
                End If
            Next
            For Each i_strKey As String In m_strKeys
                If Not i_dicConf.ContainsKey(i_strKey) Then Throw Fail(6005)
            Next
            If i_dicConf("CaptureType") < 1 Or i_dicConf("CaptureType") > 8 Or i_dicConf("CaptureNum") < 1 Or i_dicConf("Width") < 1 Or i_dicConf("Height") < 1 Then
                Throw Fail(6005)
            End If

            m_dicConf = i_dicConf
            m_intChannel = 0
            m_intBinarizeMode = 0
            m_intFrame = 0
        End Sub

        Public Sub CloseDevice()
            Value("CaptureType") ' fails while no board is open
            m_dicConf = Nothing
        End Sub

        ''' <summary>Sizes the image to the configured width x height.</summary>
        Public Sub ChangeImageSize(ByVal image As AxFVXCOMIMAGELib.AxFvxImage)
            image.SetSize(Value("Width"), Value("Height"))
        End Sub

        ''' <summary>
        ''' Fills the image with the next frame: a pattern that moves from grab to grab and differs by
        ''' channel, scaled by the exposure time and raised by the video offset, then binarized.
        ''' </summary>
        Public Sub GrabSync(ByVal image As AxFVXCOMIMAGELib.AxFvxImage)
            Dim i_intWidth As Integer = Value("Width")
            Dim i_intHeight As Integer = Value("Height")
            If Value("Trigger") = 2 Then
                ' No external trigger ever comes here.
                Threading.Thread.Sleep(200)
                Throw Fail(6041)
            End If
            If image.ImageWidth <> i_intWidth Or image.ImageHeight <> i_intHeight Then Throw Fail(6045)

            m_intFrame += 1
            Dim i_intExposure As Integer = Value("ExposureTime")
            Dim i_intOffset As Integer = Value("VideoOffset")
            Dim i_intThreshold As Integer = Value("BinarizeThreshold")
            For i_intRow As Integer = 0 To i_intHeight - 1
                For i_intCol As Integer = 0 To i_intWidth - 1
                    Dim i_intLevel As Integer = (i_intCol + i_intRow + 4 * m_intFrame + 64 * m_intChannel) Mod 256
                    i_intLevel = Math.Max(0, Math.Min(255, i_intLevel * i_intExposure \ 20000 + i_intOffset))
                    If m_intBinarizeMode > 0 And i_intLevel >= i_intThreshold Then
                        i_intLevel = 255
                    ElseIf m_intBinarizeMode = 1 Or m_intBinarizeMode = 2 Then
                        i_intLevel = 0
                    End If
                    image.Pixels(i_intRow * i_intWidth + i_intCol) = CByte(i_intLevel)
                Next
            Next
        End Sub

        Public Sub GetCaptureNum(ByRef intNum As Integer)
            intNum = Value("CaptureNum")
        End Sub

        Public Sub GetCaptureType(ByRef intType As Integer)
            intType = Value("CaptureType")
        End Sub

        ''' <summary>0 normal, 1 software trigger, 2 external trigger.</summary>
        Public Sub GetTrigger(ByRef intTrigger As Integer)
            intTrigger = Value("Trigger")
        End Sub

        Public Sub SetTrigger(ByVal intTrigger As Integer)
            Store("Trigger", intTrigger, 0, 2)
        End Sub

        Public Sub SetChannel(ByVal intChannel As Integer)
            Check(intChannel, 0, Value("CaptureNum") * m_intPorts(Value("CaptureType")) - 1)
            m_intChannel = intChannel
        End Sub

        Public Sub GetVideoOffset(ByRef intOffset As Integer)
            intOffset = Value("VideoOffset")
        End Sub

        ''' <summary>-128 to 127, or -512 to 511 for the line scan types 6 and 7.</summary>
        Public Sub SetVideoOffset(ByVal intOffset As Integer)
            Dim i_intMax As Integer = If(Value("CaptureType") = 6 Or Value("CaptureType") = 7, 511, 127)
            Store("VideoOffset", intOffset, -i_intMax - 1, i_intMax)
        End Sub

        ''' <summary>In microseconds: the displayed ms x 1000.</summary>
        Public Sub GetExposureTime(ByRef intTime As Integer)
            intTime = Value("ExposureTime")
        End Sub

        Public Sub SetExposureTime(ByVal intTime As Integer)
            Store("ExposureTime", intTime, 1000, 250000)
        End Sub

        Public Sub GetBinarizeThreshold(ByRef intThreshold As Integer)
            intThreshold = Value("BinarizeThreshold")
        End Sub

        Public Sub SetBinarizeTheshold(ByVal intThreshold As Integer)
            Store("BinarizeThreshold", intThreshold, 0, 255)
        End Sub

        ''' <summary>
        ''' 0 none; 1 and 2 binarize (0 below the threshold, 255 at or above it); 3 raises what is at
        ''' or above the threshold to 255. The line scan types 6 and 7 take 0 and 1 only.
        ''' </summary>
        Public Sub SetBinarizeMode(ByVal intMode As Integer)
            Check(intMode, 0, If(Value("CaptureType") = 6 Or Value("CaptureType") = 7, 1, 3))
            m_intBinarizeMode = intMode
        End Sub

        Public Sub GetErrReport(ByRef intErr As Integer)
            intErr = m_intErr
        End Sub

        ' A setting of the open board; fails with 6030 while no board is open.
        Private Function Value(ByVal strKey As String) As Integer
            If m_dicConf Is Nothing Then Throw Fail(6030)
            Return m_dicConf(strKey)
        End Function

        Private Sub Store(ByVal strKey As String, ByVal intValue As Integer, ByVal intMin As Integer, ByVal intMax As Integer)
            Value(strKey) ' fails while no board is open
            Check(intValue, intMin, intMax)
            m_dicConf(strKey) = intValue
        End Sub

        Private Sub Check(ByVal intValue As Integer, ByVal intMin As Integer, ByVal intMax As Integer)
            If intValue < intMin Or intValue > intMax Then Throw Fail(6005)
        End Sub

        Private Function Fail(ByVal intErr As Integer) As Exception
            m_intErr = intErr
            Return New Runtime.InteropServices.COMException("Video error " & intErr, intErr)
        End Function
    End Class
End Namespace
